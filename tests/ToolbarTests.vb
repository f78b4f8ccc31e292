Imports Buttons = DataNavigator.DataNavigator.DataNavButtonsEnum

''' <summary>
''' Checks the toolbar: the Show properties hide buttons together with their separators, the enable
''' settings turn buttons on and off, and the caption's text, width and colour and the tooltips show
''' on the toolbar. The add, delete and save buttons are also checked to raise their events.
''' </summary>
Public Class ToolbarTests
    Inherits NavigatorTest

    <Fact>
    Public Sub ShowButtonsHideAndShowTheirButtonsAndSeparators()
        nav.ShowSaveButton = False
        Assert.False(nav.BtnSave.Visible)
        ' The second separator is hidden along with the Save button.
        Assert.False(nav.TbrSeparator2.Visible)
        nav.ShowAddButton = False
        ' The main separator stays while the Delete button is still shown.
        Assert.True(nav.tbrSeparatorMain.Visible)
        nav.ShowDeleteButton = False
        Assert.False(nav.BtnAdd.Visible)
        Assert.False(nav.BtnDelete.Visible)
        ' The main separator is hidden only once both Add and Delete are hidden.
        Assert.False(nav.tbrSeparatorMain.Visible)
        ' The control's width follows the narrower toolbar.
        Assert.Equal(nav.TbrButtons.Width, nav.Width)

        nav.ShowDeleteButton = True
        nav.ShowSaveButton = True
        Assert.True(nav.BtnDelete.Visible)
        Assert.True(nav.tbrSeparatorMain.Visible)
        Assert.True(nav.BtnSave.Visible)
        Assert.True(nav.TbrSeparator2.Visible)
    End Sub

    <Fact>
    Public Sub NavigationEnableAndSetButtonEnableTurnButtonsOnAndOff()
        nav.ButtonsNavigationEnable = False
        ' The order is First, Previous, Next, Last, Add, Delete, Save. Only the four move buttons
        ' are turned off.
        Assert.Equal({False, False, False, False, True, True, True},
                     {nav.BtnFirst.Enabled, nav.BtnPrevious.Enabled, nav.BtnNext.Enabled, nav.BtnLast.Enabled, nav.BtnAdd.Enabled, nav.BtnDelete.Enabled, nav.BtnSave.Enabled})
        nav.ButtonsNavigationEnable = True
        ' Turns off one button at a time while the others keep their state.
        nav.SetButtonEnable(Buttons.Delete, False)
        nav.SetButtonEnable(Buttons.MoveNext, False)
        Assert.Equal({True, True, False, True, True, False, True},
                     {nav.BtnFirst.Enabled, nav.BtnPrevious.Enabled, nav.BtnNext.Enabled, nav.BtnLast.Enabled, nav.BtnAdd.Enabled, nav.BtnDelete.Enabled, nav.BtnSave.Enabled})
    End Sub

    <Fact>
    Public Sub CaptionItsWidthColourAndToolTipsShowOnTheToolbar()
        Dim intWidth As Integer = nav.TbrButtons.Width
        nav.Caption = "3 / 8"
        nav.CaptionWidth = nav.txtCaption.Bounds.Width + 50
        nav.BackColorCaption = Color.Yellow
        nav.ShowButtonToolTips = True
        Assert.Equal("3 / 8", nav.txtCaption.Text)
        ' Widening the caption by 50 widens the whole toolbar by the same 50.
        Assert.Equal(intWidth + 50, nav.TbrButtons.Width)
        Assert.Equal(Color.Yellow, nav.txtCaption.BackColor)
        Assert.True(nav.TbrButtons.ShowItemToolTips)
    End Sub

    <Fact>
    Public Sub AddDeleteAndSaveButtonsRaiseTheirEvents()
        Dim lstClicks As New List(Of String)
        AddHandler nav.OnButtonAddClick, Sub() lstClicks.Add("add")
        AddHandler nav.OnButtonDeleteClick, Sub() lstClicks.Add("delete")
        AddHandler nav.OnButtonSaveClick, Sub() lstClicks.Add("save")
        nav.BtnSave.PerformClick()
        nav.BtnAdd.PerformClick()
        nav.BtnDelete.PerformClick()
        ' The events arrive in the order the buttons were clicked.
        Assert.Equal({"save", "add", "delete"}, lstClicks)
    End Sub
End Class
