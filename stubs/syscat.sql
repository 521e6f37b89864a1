-- Stand-in for DB2's catalog on the PostgreSQL server that stands in for DB2: schema SYSCAT
-- with the views TABLES and COLUMNS that DAClass reads, names upper-cased as DB2 keeps them.
CREATE SCHEMA syscat;

CREATE VIEW syscat.tables AS
SELECT upper(table_schema::text) AS tabschema, upper(table_name::text) AS tabname
FROM information_schema.tables
WHERE table_schema NOT IN ('pg_catalog', 'information_schema');

CREATE VIEW syscat.columns AS
SELECT upper(table_schema::text) AS tabschema, upper(table_name::text) AS tabname,
       upper(column_name::text) AS colname,
       CASE data_type WHEN 'numeric' THEN 'DECIMAL'
                      WHEN 'double precision' THEN 'DOUBLE'
                      WHEN 'character varying' THEN 'VARCHAR'
                      ELSE upper(data_type::text) END AS typename,
       ordinal_position - 1 AS colno
FROM information_schema.columns
WHERE table_schema NOT IN ('pg_catalog', 'information_schema');
