Imports DataNavigator_Test

' The program's screens open ΜΑΘΗΤΕΣ.MDB beside the exe that runs them: here the test runner, which
' sits beside the tests. Each test makes it anew and disposes its form.
Public MustInherit Class ScreenTest(Of T As {Form, New})
    Implements IDisposable

    ''' <summary>
    ''' This is declared ahead of frm because field initializers run in order. The database file
    ''' therefore exists before the form is created and shown.
    ''' </summary>
    Protected ReadOnly strConn As String = NewDatabase(IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "ΜΑΘΗΤΕΣ.MDB"))
    Protected ReadOnly frm As New T

    Protected Sub New()
        frm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
    End Sub
End Class

Public Class KartelesTests
    Inherits ScreenTest(Of frmKarteles)

    <Fact>
    Public Sub OpensOnTheFirstStudentWithItsClassByName()
        ' The caption reads position / count, counting from 1.
        Assert.Equal("1 / 8", frm.DatMaqhtes.Caption)
        ' The first student has no birth year and no registration date, so both boxes are empty.
        Assert.Equal({"Αντωνίου", "Κατερίνα", "", "", "Γ"},
                     {frm.txtEpwnymo.Text, frm.txtOnoma.Text, frm.txtEtosGen.Text, frm.txtHmeromEisagogis.Text, frm.cboTaxeis.Text})
        Assert.False(frm.chkDiekopse.Checked)
    End Sub

    <Fact>
    Public Sub TheMoveButtonsMoveAndTheCaptionFollows()
        frm.DatMaqhtes.BtnNext.PerformClick()
        Assert.Equal("2 / 8", frm.DatMaqhtes.Caption)
        Assert.Equal({"Βασιλείου", "2010", "Α"}, {frm.txtEpwnymo.Text, frm.txtEtosGen.Text, frm.cboTaxeis.Text})
        Assert.False(frm.chkDiekopse.Checked)
        frm.DatMaqhtes.BtnLast.PerformClick()
        Assert.Equal("8 / 8", frm.DatMaqhtes.Caption)
        Assert.True(frm.chkDiekopse.Checked)
    End Sub

    <Fact>
    Public Sub AddThenSaveWritesTheStudentAndMovesToIt()
        frm.DatMaqhtes.BtnAdd.PerformClick()
        ' While a row is being added, the caption shows "+" in place of a position, and moving and
        ' finding are turned off.
        Assert.Equal("+ / 8", frm.DatMaqhtes.Caption)
        Assert.False(frm.DatMaqhtes.BtnNext.Enabled)
        Assert.False(frm.TbrBtnFind.Enabled)
        Assert.True(frm.txtEpwnymo.Focused)
        frm.txtEpwnymo.Text = "Ζαχαρίου"
        frm.DatMaqhtes.BtnSave.PerformClick()
        Assert.Equal(1L, Exec(strConn, "select count(*) from ΜΑΘΗΤΕΣ where ΕΠΩΝΥΜΟ = 'Ζαχαρίου'"))
        ' After the save the new student sits fourth in surname order among nine, and the form
        ' moves to it.
        Assert.Equal("4 / 9", frm.DatMaqhtes.Caption)
        Assert.Equal("Ζαχαρίου", frm.txtEpwnymo.Text)
        Assert.True(frm.DatMaqhtes.BtnNext.Enabled)
        Assert.True(frm.TbrBtnFind.Enabled)
    End Sub

    <Fact>
    Public Sub EmptiedYearAndDateBoxesStoreNulls()
        frm.DatMaqhtes.BtnNext.PerformClick()
        ' Focus is given before the text is emptied, so leaving the box below runs its validation.
        frm.txtEtosGen.Focus()
        frm.txtEtosGen.Text = ""
        ' Leaving the emptied box is allowed.
        frm.txtHmeromEisagogis.Focus()
        Assert.True(frm.txtHmeromEisagogis.Focused)
        frm.txtHmeromEisagogis.Text = ""
        frm.DatMaqhtes.BtnSave.PerformClick()
        ' ID 8 is the second student in surname order, the one shown after the single Next.
        Assert.Equal(1L, Exec(strConn, "select count(*) from ΜΑΘΗΤΕΣ where ID = 8 and ΕΤΟΣ_ΓΕΝΝΗΣΗΣ is null and ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ is null"))
    End Sub

    <Fact>
    Public Sub EmptyingTheBoxesOfAnEmptyViewChangesNoRow()
        frm.DatMaqhtes.BtnNext.PerformClick()
        ' No surname starts with Ω, so the view is empty and there is no row for the emptied boxes
        ' to change.
        frm.DatMaqhtes.RsFilter("ΕΠΩΝΥΜΟ LIKE 'Ω%'")
        frm.txtEtosGen.Text = ""
        frm.txtHmeromEisagogis.Text = ""
        Assert.False(frm.DatMaqhtes.HasChanges)
    End Sub

    <Fact>
    Public Sub SortDescendingMovesToTheFirstStudentAndChecksTheMenu()
        frm.DatMaqhtes.BtnLast.PerformClick()
        ' The descending sort moves to its first student, Παπαδόπουλος Γιώργος, even though the
        ' last one was shown before.
        frm.TbrBtnSortDESC.PerformClick()
        Assert.Equal({"Παπαδόπουλος", "Γιώργος"}, {frm.txtEpwnymo.Text, frm.txtOnoma.Text})
        Assert.True(frm.TbrBtnSortDESC.Checked)
        Assert.False(frm.TbrBtnSortASC.Checked)
        frm.TbrBtnSortASC.PerformClick()
        Assert.Equal("Αντωνίου", frm.txtEpwnymo.Text)
    End Sub

    <Fact>
    Public Sub CloseClosesTheForm()
        frm.btnClose.PerformClick()
        ' Closing a form that was shown without ShowDialog disposes it.
        Assert.True(frm.IsDisposed)
    End Sub
End Class

''' <summary>
''' Tests the find dialog on its own, with no database. Its FindString gives only the filled fields,
''' as field and value pairs.
''' </summary>
Public Class FindMaqTests
    Implements IDisposable

    Private ReadOnly frm As New frmFindMaq

    <Fact>
    Public Sub OkGivesTheNamesAndTypedValuesOfTheFilledFields()
        ' Each showing presses OK.
        AddHandler frm.VisibleChanged, Sub() If frm.Visible Then frm.BeginInvoke(Sub() frm.OK_Button.PerformClick())
        frm.txtEpwnymo.Text = "παπ"
        frm.txtEtosGen.Text = "2010"
        frm.txtHmeromEggr.Text = "9/12/2022"
        ' ShowDialog returns once the OK click, posted by BeginInvoke, runs inside the dialog's
        ' message loop.
        Assert.Equal(DialogResult.OK, frm.ShowDialog())
        ' The year comes back as an Integer and the date as a Date. The surname is kept as typed,
        ' lower case included.
        Assert.Equal({"ΕΠΩΝΥΜΟ", "παπ", "ΕΤΟΣ_ΓΕΝΝΗΣΗΣ", 2010, "ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ", #9/12/2022#}, frm.FindString)
        ' Shown again, it gives only the fields filled now.
        frm.txtEpwnymo.Text = ""
        frm.txtHmeromEggr.Text = ""
        Assert.Equal(DialogResult.OK, frm.ShowDialog())
        Assert.Equal({"ΕΤΟΣ_ΓΕΝΝΗΣΗΣ", 2010}, frm.FindString)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
    End Sub
End Class
