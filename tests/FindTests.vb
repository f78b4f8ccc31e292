Imports FindType = DataNavigator.DataNavigator.FindTypeForStringEnum

Public Class FindTests
    Inherits NavigatorTest

    ''' <summary>
    ''' Each case starts at position 1. The expected value is the position in surname order, or -1
    ''' where nothing may match. "Ιωάν" fails under Equal. "παπα" fails when case must match and
    ''' finds position 6 when it need not.
    ''' </summary>
    <Theory>
    <InlineData(FindType.Equal, True, "Ιωάννου", 3)>
    <InlineData(FindType.Equal, True, "Ιωάν", -1)>
    <InlineData(FindType.StartsWith, True, "Νικ", 4)>
    <InlineData(FindType.EndsWith, True, "όμου", 5)>
    <InlineData(FindType.Contains, True, "ωργ", 2)>
    <InlineData(FindType.StartsWith, True, "παπα", -1)>
    <InlineData(FindType.StartsWith, False, "παπα", 6)>
    Public Sub StringsFollowFindTypeAndMatchCase(ByVal Type As FindType, ByVal boolMatchCase As Boolean, ByVal strValue As String, ByVal intExpected As Integer)
        OpenStudents()
        nav.RsGotoRecord(1)
        nav.FindTypeForString = Type
        nav.MatchCaseForString = boolMatchCase
        ' RsFind returns True only when a row matches.
        Assert.Equal(intExpected >= 0, nav.RsFind("ΕΠΩΝΥΜΟ", strValue))
        ' No match stays put.
        Assert.Equal(If(intExpected >= 0, intExpected, 1), nav.RsPosition())
    End Sub

    <Fact>
    Public Sub NumbersDatesAndSeveralPairsMustAllMatch()
        OpenStudents()
        nav.FindTypeForString = FindType.Equal
        ' A number and a date are matched against the stored values, not against their text.
        Assert.True(nav.RsFind("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ", 2008))
        Assert.Equal(3, nav.RsPosition())
        Assert.True(nav.RsFind("ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ", #9/10/2021#))
        Assert.Equal(2, nav.RsPosition())
        ' Both pairs must match. Position 6 is also a Παπαδόπουλος, but only the one at 7 was born
        ' in 2010.
        Assert.True(nav.RsFind("ΕΠΩΝΥΜΟ", "Παπαδόπουλος", "ΕΤΟΣ_ΓΕΝΝΗΣΗΣ", 2010))
        Assert.Equal(7, nav.RsPosition())
        Assert.Empty(Errors)
    End Sub

    <Fact>
    Public Sub ARowWithANullInASearchedFieldNeverMatches()
        Exec(strConn, "update ΜΑΘΗΤΕΣ set ΟΝΟΜΑ = NULL where ID = 6")
        OpenStudents()
        ' The search starts from the top of the view, not from here. Position 0 now has a null
        ' first name and is skipped, so position 1 is found rather than 5.
        nav.RsGotoRecord(4)
        ' An empty StartsWith matches any text, but not the null of the first row.
        Assert.True(nav.RsFind("ΟΝΟΜΑ", ""))
        Assert.Equal(1, nav.RsPosition())
    End Sub

    <Fact>
    Public Sub OnMovingCanCancelTheFind()
        OpenStudents()
        Dim intComplete As Integer
        AddHandler nav.OnMoving, AddressOf CancelFind
        AddHandler nav.OnMoveComplete, Sub() intComplete += 1
        Assert.True(nav.RsFind("ΕΠΩΝΥΜΟ", "Νικολάου"))
        ' A match was found, so RsFind returns True, but the cancelled move leaves the position at
        ' 0.
        Assert.Equal(0, nav.RsPosition())
        ' No OnMoveComplete is raised for a cancelled move.
        Assert.Equal(0, intComplete)
    End Sub

    Private Sub CancelFind(ByVal sender As Object, ByVal Direction As DataNavigator.DataNavigator.MovingDirectionEnum, ByRef CancelMove As Boolean)
        ' Only moves made by a find are cancelled.
        CancelMove = Direction = DataNavigator.DataNavigator.MovingDirectionEnum.FindRec
    End Sub
End Class
