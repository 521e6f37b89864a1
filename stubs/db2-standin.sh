#!/usr/bin/env bash
# Stand-in for the DB2 server: a throwaway PostgreSQL cluster on 127.0.0.1 with DB2's SYSCAT
# catalog views (syscat.sql). Run as root:  stubs/db2-standin.sh start|stop|run COMMAND...
# run starts it, runs the command, stops it and exits with the command's status.
# AddCon: HostName 127.0.0.1, PortNo 50000, DataBase sample, UserID db2inst1, PassWord db2inst1.
set -e
DIR=/tmp/db2-standin
PORT=50000
BIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
pg() { runuser -u postgres -- "$BIN/$@"; }
case "$1" in
start)
    rm -rf "$DIR"
    install -d -o postgres -g postgres "$DIR" "$DIR/sock"
    pg initdb -D "$DIR/data" -U postgres -A trust --auth-host=md5 -E UTF8 --locale=C.UTF-8 >/dev/null
    pg pg_ctl -D "$DIR/data" -l "$DIR/pg.log" -w -o "-c listen_addresses=127.0.0.1 -p $PORT -k $DIR/sock" start >/dev/null
    psql="runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 -h $DIR/sock -p $PORT"
    $psql -d postgres -c "CREATE ROLE db2inst1 LOGIN PASSWORD 'db2inst1'" -c "CREATE DATABASE sample OWNER db2inst1"
    $psql -d sample -U db2inst1 -f "$(dirname "$0")/syscat.sql"
    ;;
stop)
    pg pg_ctl -D "$DIR/data" -m fast -w stop >/dev/null
    ;;
run)
    shift
    "$0" start
    status=0
    "$@" || status=$?
    "$0" stop
    exit $status
    ;;
*)
    echo "usage: $0 start|stop|run COMMAND..." >&2
    exit 2
    ;;
esac
