Imports Mono.Data.Sqlite

' Test helpers: a fresh students database made from the program's own script, read back straight
' through SQLite.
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
End Module

' A DataNavigator on a shown form, as the program's forms hold it, over a fresh database. The form
' is disposed after each test; OnDataError messages are kept in Errors.
Public MustInherit Class NavigatorTest
    Implements IDisposable

    Protected ReadOnly frm As New Form
    Protected ReadOnly nav As New DataNavigator.DataNavigator
    Protected ReadOnly strConn As String = NewDatabase()
    Protected ReadOnly Errors As New List(Of String)

    Protected Sub New()
        frm.Controls.Add(nav)
        frm.Show()
        AddHandler nav.OnDataError, Sub(sender As Object, err As String) Errors.Add(err)
    End Sub

    Protected Sub OpenStudents()
        Assert.True(nav.Open(strConn, Students, CommandType.Text))
    End Sub

    ' A text box on the form, bound to strField.
    Protected Function BoundTextBox(ByVal strField As String) As TextBox
        Dim txt As New TextBox
        frm.Controls.Add(txt)
        nav.BindData(txt, strField)
        Return txt
    End Function

    ' The row at the navigator's position.
    Protected Function Row() As DataRowView
        Return nav.objDataView(nav.RsPosition())
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
    End Sub
End Class
