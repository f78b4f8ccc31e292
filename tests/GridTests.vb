Imports DataNavigator_Test

Public Class GridTests
    Inherits ScreenTest(Of frmDataGridView)

    ''' <summary>
    ''' Finds a cell by row index and column name, in the grid's current row order.
    ''' </summary>
    Private Function Cell(ByVal intRow As Integer, ByVal strColumn As String) As DataGridViewCell
        Return frm.grdView.Rows(intRow).Cells(strColumn)
    End Function

    <Fact>
    Public Sub ShowsTheStudentsWithTheirClassByName()
        With frm.grdView
            ' The blank row for new entries is left out of the count of eight students.
            Assert.Equal(8, .Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.False(.Columns("ID").Visible)
            Assert.False(.Columns("ΤΑΞΗ").Visible)
            ' TaxiID is the combo column that shows the class name in place of the hidden ΤΑΞΗ ID.
            Assert.Equal({"Επώνυμο", "Τάξη"}, { .Columns("ΕΠΩΝΥΜΟ").HeaderText, .Columns("TaxiID").HeaderText})
            Assert.True(.ColumnHeadersDefaultCellStyle.Font.Bold)
            Assert.Equal(Color.Blue, .ColumnHeadersDefaultCellStyle.ForeColor)
        End With
        Assert.Equal({"Αντωνίου", "Γ"}, {Cell(0, "ΕΠΩΝΥΜΟ").FormattedValue, Cell(0, "TaxiID").FormattedValue})
        Assert.Equal("Α", Cell(1, "TaxiID").FormattedValue)
    End Sub

    <Fact>
    Public Sub EditsChangeTheViewUntilSaveWritesThemAll()
        Cell(0, "ΟΝΟΜΑ").Value = "Άννα"
        ' Choosing a class in the combo column gives its ID.
        Cell(1, "TaxiID").Value = Cell(1, "TaxiID").ParseFormattedValue("Β", Nothing, Nothing, Nothing)
        Cell(1, "ΔΙΕΚΟΨΕ").Value = True
        ' For each of IDs 5, 6 and 8 this joins ID, first name, class and quit flag. Row 0 is ID 6
        ' and row 1 is ID 8.
        Const strState As String = "select group_concat(ID || ΟΝΟΜΑ || ΤΑΞΗ || ΔΙΕΚΟΨΕ, ',') from ΜΑΘΗΤΕΣ where ID in (5, 6, 8)"
        ' Before the save the file still holds the old values.
        Assert.Equal("5Δημήτρης20,6Κατερίνα30,8Πέτρος10", Exec(strConn, strState))
        frm.btnSave.PerformClick()
        ' After the save, ID 6 is named Άννα, and ID 8 has class 2 and quit flag 1. ID 5 is
        ' unchanged.
        Assert.Equal("5Δημήτρης20,6Άννα30,8Πέτρος21", Exec(strConn, strState))
        Assert.Equal({"Άννα", "Β"}, {Cell(0, "ΟΝΟΜΑ").FormattedValue, Cell(1, "TaxiID").FormattedValue})
    End Sub

    <Fact>
    Public Sub CancelDropsEveryChangeSinceTheLastSave()
        Cell(0, "ΟΝΟΜΑ").Value = "Άννα"
        frm.btnCancel.PerformClick()
        Assert.Equal("Κατερίνα", Cell(0, "ΟΝΟΜΑ").FormattedValue)
        Assert.False(frm.DatMaqhtes.HasChanges)
    End Sub

    <Fact>
    Public Sub TheDeleteKeyAsksForEachSelectedStudentByName()
        Dim lstAsked As New List(Of String)
        ' Answers Yes to each question, keeping its text (Mono's message box holds it in msgbox_text).
        Dim tmrAnswer As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler tmrAnswer.Tick, Sub()
                                       For Each objForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If objForm.GetType.Name = "MessageBoxForm" Then
                                               ' Keeps the question's text, then closes the box as
                                               ' if Yes were pressed.
                                               lstAsked.Add(objForm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(objForm))
                                               objForm.DialogResult = DialogResult.Yes
                                           End If
                                       Next
                                   End Sub
        frm.grdView.Rows(0).Selected = True
        frm.grdView.Rows(1).Selected = True
        ' Calls the grid's own key handler as a Delete key press would. It returns only after both
        ' modal questions are answered.
        GetType(DataGridView).GetMethod("ProcessDataGridViewKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grdView, {New KeyEventArgs(Keys.Delete)})
        tmrAnswer.Dispose()
        ' The answers are sorted, so the check does not depend on the order in which the questions
        ' were asked.
        Assert.Equal({"Θέλετε να διαγράψετε τον μαθητή Βασιλείου Πέτρος ;", "Θέλετε να διαγράψετε τον μαθητή Αντωνίου Κατερίνα ;"}, lstAsked.OrderByDescending(Function(s) s))
        ' Eight students less the two deleted leaves six rows in the view.
        Assert.Equal(6, frm.DatMaqhtes.objDataView.Count)
    End Sub

    <Fact>
    Public Sub AClickOnTheGridTakesTheFocus()
        ' Focus is put on the Save button first, so the check below shows the grid took the focus
        ' from it.
        frm.btnSave.Focus()
        ' A mouse press on a cell, as a click raises it.
        Dim objCell As Rectangle = frm.grdView.GetCellDisplayRectangle(frm.grdView.Columns("ΟΝΟΜΑ").Index, 4, False)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grdView, {New MouseEventArgs(MouseButtons.Left, 1, objCell.X + 5, objCell.Y + 5, 0)})
        Assert.True(frm.grdView.Focused)
    End Sub
End Class
