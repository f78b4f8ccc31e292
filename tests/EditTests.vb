''' <summary>
''' Checks adding, editing, cancelling, deleting and refreshing through the navigator. Each result
''' is read straight from the SQLite file with Exec, so the tests see what was written and not only
''' the view. Every test starts from the eight students of a fresh database.
''' </summary>
Public Class EditTests
    Inherits NavigatorTest

    ''' <summary>
    ''' Reads the file directly, so rows still pending in the navigator are not counted.
    ''' </summary>
    Private Function Count() As Long
        Return CLng(Exec(strConn, "select count(*) from ΜΑΘΗΤΕΣ"))
    End Function

    <Fact>
    Public Sub AddNewThenUpdateInsertsTheRowAndShowsItsKey()
        OpenStudents()
        Assert.True(nav.RsAddNew())
        Assert.Equal(DataNavigator.DataNavigator.EnumRsMode.AddNew, nav.RsMode())
        Row()("ΕΠΩΝΥΜΟ") = "Ζαχαρίου"
        Row()("ΟΝΟΜΑ") = "Άννα"
        nav.RsUpdate()
        ' There were eight students, so the insert makes nine.
        Assert.Equal(9L, Count())
        Assert.False(nav.HasChanges)
        Assert.Equal(9, nav.RsCount())
        ' Refreshed after the insert: the row holds the key that the database gave it.
        Dim objNew As DataRowView = nav.objDataView.Cast(Of DataRowView).Single(Function(r) r("ΕΠΩΝΥΜΟ").Equals("Ζαχαρίου"))
        Assert.Equal(9L, objNew("ID"))
        Assert.Empty(Errors)
    End Sub

    <Fact>
    Public Sub UpdateWritesTheEditOfABoundControl()
        OpenStudents()
        Dim txtOnoma As TextBox = BoundTextBox("ΟΝΟΜΑ")
        txtOnoma.Focus()
        txtOnoma.Text = "Κατερίνα Μ"
        Assert.Equal(DataNavigator.DataNavigator.EnumRsMode.Normal, nav.RsMode())
        nav.RsUpdate()
        Assert.Equal("Κατερίνα Μ", Exec(strConn, "select ΟΝΟΜΑ from ΜΑΘΗΤΕΣ where ID = 6"))
        ' Putting the current row into edit by hand is enough for RsMode to report Edit.
        Row().BeginEdit()
        Assert.Equal(DataNavigator.DataNavigator.EnumRsMode.Edit, nav.RsMode())
    End Sub

    <Fact>
    Public Sub CancelUpdateDropsThePendingNewRow()
        OpenStudents()
        nav.RsAddNew()
        Row()("ΕΠΩΝΥΜΟ") = "Ζαχαρίου"
        nav.RsCancelUpdate()
        Assert.Equal(8, nav.RsCount())
        Assert.False(nav.HasChanges)
        ' After the cancel there is nothing to write, so the database still holds eight rows.
        nav.RsUpdate()
        Assert.Equal(8L, Count())
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheCurrentRowFromTheDatabase()
        OpenStudents()
        ' Position 2 in surname order is the student with ID 5, as the check below confirms.
        nav.RsGotoRecord(2)
        nav.RsDelete()
        Assert.Equal(7L, Count())
        Assert.Equal(0L, Exec(strConn, "select count(*) from ΜΑΘΗΤΕΣ where ID = 5"))
        Assert.Equal(7, nav.RsCount())
        Assert.Empty(Errors)
    End Sub

    <Fact>
    Public Sub HasChangesTellsUnsavedEdits()
        OpenStudents()
        Assert.False(nav.HasChanges)
        Row()("ΟΝΟΜΑ") = "Άννα"
        Assert.True(nav.HasChanges)
        nav.RsUpdate()
        Assert.False(nav.HasChanges)
    End Sub

    <Fact>
    Public Sub RefreshReloadsFromTheDatabaseAndKeepsSortAndFilter()
        OpenStudents()
        nav.RsSort("ΟΝΟΜΑ DESC")
        nav.RsFilter("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ = 2010")
        ' This unsaved edit is dropped by the refresh, so HasChanges is False afterwards.
        Row()("ΟΝΟΜΑ") = "Unsaved"
        Exec(strConn, "update ΜΑΘΗΤΕΣ set ΟΝΟΜΑ = 'Ωμέγα' where ID = 3")
        nav.RsRefresh()
        Assert.False(nav.HasChanges)
        ' Three students were born in 2010. After the reload, Ωμέγα comes first under the
        ' descending sort on first name.
        Assert.Equal(3, nav.RsCount())
        Assert.Equal({"Ωμέγα", "Πέτρος", "Νίκος"}, nav.objDataView.Cast(Of DataRowView).Select(Function(r) r("ΟΝΟΜΑ")))
        Assert.Equal("ΟΝΟΜΑ DESC", nav.SortText)
        Assert.Equal("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ = 2010", nav.FilterText)
    End Sub
End Class
