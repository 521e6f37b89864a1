''' <summary>
''' Starts the program by showing a DataQuery form modally, then disposing of it once closed.
''' </summary>
Public Class MainEntry
    <STAThread()> _
    Public Shared Sub Main()
        Dim MainClass As New DataQuery()
        MainClass.ShowDialog()
        MainClass.Dispose()
        MainClass = Nothing
    End Sub
End Class
