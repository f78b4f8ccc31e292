Imports Mono.Data.Sqlite

' Test helpers: a fresh students database made from the program's own script, read back straight
' through SQLite, and a form that holds a DataNavigator, as the program's forms do.
Module Db
    Public Const Students As String = "Select * from ΜΑΘΗΤΕΣ order by ΕΠΩΝΥΜΟ,ΟΝΟΜΑ"

    ' Makes the database at strFile (a new temporary file where none is given) and returns the
    ' program's connection string for it.
    Public Function NewDatabase(Optional ByVal strFile As String = Nothing) As String
        If strFile Is Nothing Then strFile = IO.Path.GetTempFileName()
        IO.File.Delete(strFile)
        SqliteConnection.CreateFile(strFile)
        Dim strConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & strFile
        Exec(strConn, IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ΜΑΘΗΤΕΣ.sql")))
        Return strConn
    End Function

    ' Runs SQL on the file of a connection string, beside the code under test.
    Public Function Exec(ByVal strConn As String, ByVal strSql As String) As Object
        Using cn As New SqliteConnection(strConn.Substring(strConn.IndexOf("Data Source=")))
            cn.Open()
            Using cmd As SqliteCommand = cn.CreateCommand()
                cmd.CommandText = strSql
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' The form is shown so that the bound controls follow the binding manager as on screen.
    Public Function NewNavigator(ByVal strConn As String, Optional ByVal strSql As String = Students) As DataNavigator.DataNavigator
        Dim frm As New Form
        Dim nav As New DataNavigator.DataNavigator
        frm.Controls.Add(nav)
        frm.Show()
        If strSql IsNot Nothing Then Assert.True(nav.Open(strConn, strSql, CommandType.Text))
        Return nav
    End Function

    ' The row at the navigator's position.
    Public Function Row(ByVal nav As DataNavigator.DataNavigator) As DataRowView
        Return nav.objDataView(nav.RsPosition())
    End Function
End Module
