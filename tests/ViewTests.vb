''' <summary>
''' Tests the navigator's sorting, filtering, maximum and duplicate lookups over the students table.
''' Each test opens the table with OpenStudents, drives the shared nav from NavigatorTest, and
''' checks the view, a bound text box, the database and the Errors list.
''' </summary>
Public Class ViewTests
    Inherits NavigatorTest

    ''' <summary>
    ''' Gives the ΟΝΟΜΑ of each row in view order, so a sort can be checked as a whole sequence.
    ''' </summary>
    Private Function Names() As Object()
        Return nav.objDataView.Cast(Of DataRowView).Select(Function(r) r("ΟΝΟΜΑ")).ToArray()
    End Function

    <Fact>
    Public Sub SortTakesOneOrMoreFields()
        OpenStudents()
        Assert.True(nav.RsSort("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ DESC", "ΟΝΟΜΑ"))
        ' The sort fields are kept joined by a comma with no spaces.
        Assert.Equal("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ DESC,ΟΝΟΜΑ", nav.SortText)
        Assert.Equal({"Ελένη", "Νίκος", "Πέτρος", "Δημήτρης", "Μαρία", "Γιώργος", "Σοφία", "Κατερίνα"}, Names())
        Assert.True(nav.RsSort("ID"))
        Assert.Equal("Γιώργος", Names()(0))
    End Sub

    <Fact>
    Public Sub FilterNarrowsTheViewAndAnEmptyFilterClearsIt()
        OpenStudents()
        Assert.True(nav.RsFilter("ΕΠΩΝΥΜΟ LIKE 'Παπα%'"))
        Assert.Equal("ΕΠΩΝΥΜΟ LIKE 'Παπα%'", nav.FilterText)
        Assert.Equal(2, nav.RsCount())
        ' A filter that matches no row leaves an empty view rather than failing.
        Assert.True(nav.RsFilter("ID < 0"))
        Assert.True(nav.RsEmpty())
        Assert.True(nav.RsFilter(""))
        Assert.Equal(8, nav.RsCount())
        Assert.False(nav.RsEmpty())
        Assert.Equal("", nav.FilterText)
    End Sub

    <Fact>
    Public Sub AFilterKeepsThePositionWithinItsRowsAndDeleteTakesTheRowShown()
        OpenStudents()
        Dim txtOnoma As TextBox = BoundTextBox("ΟΝΟΜΑ")
        nav.RsGotoRecord(3)
        nav.RsFilter("ΕΠΩΝΥΜΟ LIKE 'Ιωάν%'")
        ' The position is set again within the filtered rows, here to 0, where Σοφία is shown.
        Assert.Equal(0, nav.RsPosition())
        Assert.Equal("Σοφία", txtOnoma.Text)
        nav.RsDelete()
        Assert.Equal(0L, Exec(strConn, "select count(*) from ΜΑΘΗΤΕΣ where ΕΠΩΝΥΜΟ = 'Ιωάννου'"))
        ' Deleting the only filtered row leaves no current row, so the position is -1.
        Assert.Equal(-1, nav.RsPosition())
        nav.RsFilter("")
        Assert.Equal(0, nav.RsPosition())
        Assert.Equal("Κατερίνα", txtOnoma.Text)
        Assert.Empty(Errors)
    End Sub

    <Fact>
    Public Sub ABadFilterReturnsFalseAndKeepsTheFilter()
        OpenStudents()
        Dim txtOnoma As TextBox = BoundTextBox("ΟΝΟΜΑ")
        nav.RsFilter("ΤΑΞΗ = 1")
        ' A malformed expression returns False and logs one error, and the earlier filter stays in
        ' force.
        Assert.False(nav.RsFilter("ΤΑΞΗ = = 1"))
        Assert.Single(Errors)
        Assert.Equal("ΤΑΞΗ = 1", nav.FilterText)
        Assert.Equal(3, nav.RsCount())
        ' The bound box still follows the moves.
        nav.RsGotoRecord(1)
        Assert.Equal(nav.objDataView(1)("ΟΝΟΜΑ"), txtOnoma.Text)
    End Sub

    <Fact>
    Public Sub GetMaxValueGivesTheLargestValueAndZeroOnAnEmptyView()
        OpenStudents()
        Assert.Equal(2010L, nav.RsGetMaxValue("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ"))
        Assert.Equal(8L, nav.RsGetMaxValue("ID"))
        nav.RsFilter("ID < 0")
        ' On an empty view the maximum is 0.
        Assert.Equal(0L, nav.RsGetMaxValue("ID"))
    End Sub

    <Fact>
    Public Sub FindDuplicatesListsEachRepeatedValueOnceInTheOrderFirstMet()
        OpenStudents()
        Assert.Equal({CObj("Παπαδόπουλος")}, nav.RsFindDuplicates("ΕΠΩΝΥΜΟ"))
        Assert.Equal({CObj(2010), 2009, 2008}, nav.RsFindDuplicates("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ"))
        ' A column with no repeated value gives Nothing, not an empty array.
        Assert.Null(nav.RsFindDuplicates("ΟΝΟΜΑ"))
    End Sub
End Class
