''' <summary>
''' Checks the navigator's moves and the buttons that make them, the OnMoving event that comes
''' before each move and can cancel it, and AutoUpdateAfterMove. Positions count from 0 in surname
''' order over eight students, so 7 is the last.
''' </summary>
Public Class MoveTests
    Inherits NavigatorTest

    <Fact>
    Public Sub TheMovesAndTheMoveButtonsReachEachRow()
        OpenStudents()
        nav.RsMoveNext()
        Assert.Equal(1, nav.RsPosition())
        nav.RsMoveLast()
        Assert.Equal(7, nav.RsPosition())
        nav.RsMoveNext()
        ' At the last row, MoveNext stays where it is.
        Assert.Equal(7, nav.RsPosition())
        nav.RsMovePrevious()
        Assert.Equal(6, nav.RsPosition())
        nav.RsMoveFirst()
        ' At the first row, MovePrevious stays at 0.
        nav.RsMovePrevious()
        Assert.Equal(0, nav.RsPosition())
        Assert.True(nav.RsGotoRecord(3))
        Assert.Equal(3, nav.RsPosition())

        nav.BtnNext.PerformClick()
        Assert.Equal(4, nav.RsPosition())
        nav.BtnPrevious.PerformClick()
        Assert.Equal(3, nav.RsPosition())
        nav.BtnLast.PerformClick()
        Assert.Equal(7, nav.RsPosition())
        nav.BtnFirst.PerformClick()
        Assert.Equal(0, nav.RsPosition())
        Assert.Empty(Errors)
    End Sub

    <Fact>
    Public Sub OnMovingComesFirstAndCanCancelTheMove()
        OpenStudents()
        AddHandler nav.OnMoving, AddressOf CancelLastAndGoto
        AddHandler nav.OnMoveComplete, Sub() lstEvents.Add("complete")
        nav.RsMoveNext()
        nav.RsMoveLast()
        ' RsGotoRecord returns False when its move is cancelled.
        Assert.False(nav.RsGotoRecord(5))
        ' OnMoving is raised with each move's direction. Only the NextRec move goes through and
        ' raises OnMoveComplete.
        Assert.Equal({"NextRec", "complete", "LastRec", "GotoRec"}, lstEvents)
        ' Only the first move took place, so the position is 1.
        Assert.Equal(1, nav.RsPosition())
    End Sub

    Private ReadOnly lstEvents As New List(Of String)

    Private Sub CancelLastAndGoto(ByVal sender As Object, ByVal Direction As DataNavigator.DataNavigator.MovingDirectionEnum, ByRef CancelMove As Boolean)
        lstEvents.Add(Direction.ToString())
        CancelMove = Direction <> DataNavigator.DataNavigator.MovingDirectionEnum.NextRec
    End Sub

    <Fact>
    Public Sub AutoUpdateAfterMoveWritesTheEditBeforeTheMove()
        OpenStudents()
        Row()("ΟΝΟΜΑ") = "Άννα"
        nav.RsMoveNext()
        ' The edit to the first row, ID 6, is written when the navigator moves off it.
        Assert.Equal("Άννα", Exec(strConn, "select ΟΝΟΜΑ from ΜΑΘΗΤΕΣ where ID = 6"))

        nav.AutoUpdateAfterMove = False
        Row()("ΟΝΟΜΑ") = "Πέτρος Β"
        nav.RsMoveNext()
        ' With the setting off, the edit to ID 8, the second row, is not written.
        Assert.Equal("Πέτρος", Exec(strConn, "select ΟΝΟΜΑ from ΜΑΘΗΤΕΣ where ID = 8"))
    End Sub
End Class
