''' <summary>
''' Checks the navigator's ExecuteCommand, ExecuteScalar and ExecuteReader. Each is run with a
''' connection string of its own, and also without one, on the connection of the open query. A
''' failing call gives 0 or Nothing and raises OnDataError, which the base class counts in Errors.
''' </summary>
Public Class CommandTests
    Inherits NavigatorTest

    <Fact>
    Public Sub CommandsChangeAndReadTheDatabaseWithTheirOwnConnection()
        ' Three students move from class 1 to class 2. With the two already in class 2, the count
        ' below becomes 5.
        Assert.Equal(3, nav.ExecuteCommand("update ΜΑΘΗΤΕΣ set ΤΑΞΗ = 2 where ΤΑΞΗ = 1", strConn))
        ' SQLite returns count(*) as Int64, so the expected value is a Long.
        Assert.Equal(5L, nav.ExecuteScalar("select count(*) from ΜΑΘΗΤΕΣ where ΤΑΞΗ = 2", strConn))
        Dim objReader = nav.ExecuteReader("select ID, ΤΑΞΗ from ΤΑΞΕΙΣ order by ID", strConn)
        Assert.Equal(2, objReader.FieldCount)
        Dim lstClasses As New List(Of String)
        While objReader.Read()
            ' The ID read by ordinal is joined to the name read by field name, for example "1Α".
            lstClasses.Add(objReader(0) & objReader("ΤΑΞΗ"))
        End While
        objReader.Close()
        Assert.Equal({"1Α", "2Β", "3Γ"}, lstClasses)
        Assert.Empty(Errors)
    End Sub

    <Fact>
    Public Sub CommandsRunOnTheOpenQuerysConnection()
        ' The calls below pass no connection string, so the query must be opened first to give
        ' them its connection.
        OpenStudents()
        Assert.Equal(1, nav.ExecuteCommand("delete from ΜΑΘΗΤΕΣ where ID = 1"))
        Assert.Equal(7L, nav.ExecuteScalar("select count(*) from ΜΑΘΗΤΕΣ"))
        Dim objReader = nav.ExecuteReader("select ΕΠΩΝΥΜΟ from ΜΑΘΗΤΕΣ where ID = 2")
        Assert.True(objReader.Read())
        Assert.Equal("Οικονόμου", objReader(0))
        objReader.Close()
        ' Closing the reader leaves the query's connection open.
        Assert.Equal(ConnectionState.Open, nav.objConnection.State)
        Assert.Empty(Errors)
    End Sub

    <Fact>
    Public Sub AnErrorReturnsZeroOrNothingAndRaisesOnDataError()
        OpenStudents()
        Assert.Equal(0, nav.ExecuteCommand("delete from ΚΑΝΕΝΑΣ", strConn))
        Assert.Equal(0, nav.ExecuteCommand("delete from ΚΑΝΕΝΑΣ"))
        Assert.Null(nav.ExecuteScalar("select max(x) from ΚΑΝΕΝΑΣ", strConn))
        Assert.Null(nav.ExecuteScalar("select max(x) from ΚΑΝΕΝΑΣ"))
        Assert.Null(nav.ExecuteReader("select x from ΚΑΝΕΝΑΣ", strConn))
        Assert.Null(nav.ExecuteReader("select x from ΚΑΝΕΝΑΣ"))
        Assert.Null(nav.ExecuteScalar("select 1", strConn & ".missing"))
        ' Seven failing calls are made above, and each adds one message.
        Assert.Equal(7, Errors.Count)
    End Sub
End Class
