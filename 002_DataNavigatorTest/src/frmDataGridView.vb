Public Class frmDataGridView
    Private strConn As String

    Private Sub frmDataGridView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Θέσε τσ connection string και άνοιξε τα datanavigator
            strConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Application.ExecutablePath & "\..\ΜΑΘΗΤΕΣ.MDB"
            ' Application.ExecutablePath includes the file name, so the "\..\" step resolves to
            ' the folder of the executable, and the MDB must sit there.
            If DatMaqhtes.Open(strConn, "Select * from ΜΑΘΗΤΕΣ order by ΕΠΩΝΥΜΟ,ΟΝΟΜΑ", CommandType.Text) = False Then Me.Close() : Exit Sub
            If DatTaxeis.Open(strConn, "Select * from ΤΑΞΕΙΣ order by ΤΑΞΗ", CommandType.Text) = False Then Me.Close() : Exit Sub

            'Δημιούργησε το γκρίντ
            If CreateDataGrid() = False Then MsgBox("Δεν μπορώ να δημιουργήσω το DataGrid.", vbCritical, "Σφάλμα") : Me.Close() : Exit Sub
        Catch
            MsgBox("Δεν μπορώ να ανοίξω τη φόρμα.", vbCritical, "Σφάλμα") : Me.Close() : Exit Sub
        End Try
    End Sub

    Private Sub frmDataGridView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        ' Load may close the form before both navigators opened, so Close errors are ignored.
        DatMaqhtes.Close() : DatTaxeis.Close()
        DatMaqhtes = Nothing : DatTaxeis = Nothing
    End Sub

    Private Sub DatMaqhtes_OnDataError(ByVal sender As Object, ByVal err As String) Handles DatMaqhtes.OnDataError
        MsgBox(err, vbCritical, "Σφάλμα δεδομένων")
    End Sub

    Private Sub DatTaxeis_OnDataError(ByVal sender As Object, ByVal err As String) Handles DatTaxeis.OnDataError
        MsgBox(err, vbCritical, "Σφάλμα")
    End Sub

    Private Sub grdView_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles grdView.UserDeletingRow
        Dim strOnomaMaqhth As String

        'Προαιρετικά, πάρε το όνομα του μαθητή που επιλέχτηκε
        strOnomaMaqhth = e.Row.Cells("ΕΠΩΝΥΜΟ").Value & " " & e.Row.Cells("ΟΝΟΜΑ").Value & " ;"
        ' No is the default button, so pressing Enter does not delete.
        If MsgBox("Θέλετε να διαγράψετε τον μαθητή " & strOnomaMaqhth, vbQuestion + vbYesNo + vbDefaultButton2, "Διαγραφή μαθητή") = vbNo Then
            ' Αποτροπή διαγραφής του χρήστη από το grid - MUST ! 
            e.Cancel = True
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' RsRefresh is also how Cancel discards edits, so it must come after RsUpdate.
        DatMaqhtes.RsUpdate()
        ' Mono's grid puts a pending new row into the view that the reload empties, and then
        ' misses the reload; without its new row meanwhile, it shows the reloaded rows.
        grdView.AllowUserToAddRows = False
        DatMaqhtes.RsRefresh()
        grdView.AllowUserToAddRows = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only the student list is editable here, so the class list needs no refresh.
        grdView.AllowUserToAddRows = False
        DatMaqhtes.RsRefresh()
        grdView.AllowUserToAddRows = True
    End Sub

    Private Function CreateDataGrid() As Boolean
        Dim DGVComboColumn As DataGridViewComboBoxColumn

        Try
            'Κάνε binding το grid στο dataview του DataNavigator
            With grdView
                ' The grid builds its columns from this view, so the lookups by name below need it
                ' set first; a missing column name throws and makes the function return False.
                .DataSource = DatMaqhtes.objDataView

                'Μορφοποίηση επικεφαλίδων
                .ColumnHeadersDefaultCellStyle.Font = New Font(.Font.FontFamily, .Font.Size, FontStyle.Bold)
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Blue

                'Κρύψε τα apropriate πεδία
                .Columns("ID").Visible = False

                'Θέσε headers, justification και πλάτη στα "φαινόμενα" πεδία
                .Columns("ΕΠΩΝΥΜΟ").HeaderText = "Επώνυμο"
                .Columns("ΟΝΟΜΑ").HeaderText = "Όνομα"

                .Columns("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ").HeaderText = "Έτος γένν."
                .Columns("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ").Width = 60

                .Columns("ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ").HeaderText = "Ημερ.Εγγραφής"
                .Columns("ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                'Δημιούργησε column στο Grid με ComboBox, για τα επιλέξιμα ΤΑξεις
                DGVComboColumn = New DataGridViewComboBoxColumn With {.CellTemplate = New DataGridViewComboBoxCellByName}
                ' The student's ΤΑΞΗ field holds a class ID, matched against ID in ΤΑΞΕΙΣ and
                ' shown by name; a value with no matching ID raises the grid's DataError.
                DGVComboColumn.DataPropertyName = "ΤΑΞΗ"
                DGVComboColumn.DataSource = DatTaxeis.objDataView
                DGVComboColumn.ValueMember = "ID"
                DGVComboColumn.DisplayMember = "ΤΑΞΗ"

                DGVComboColumn.HeaderText = "Τάξη"
                DGVComboColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DGVComboColumn.Width = 60
                DGVComboColumn.Name = "TaxiID"

                .Columns.Add(DGVComboColumn)
                ' Mono's column lookup by name is case-sensitive, so the name is given as set.
                .Columns("TaxiID").DisplayIndex = 6

                'Κρύψε τα apropriate πεδία
                .Columns("ΤΑΞΗ").Visible = False

                'Θέσε headers, justification και πλάτη στα "φαινόμενα" πεδία
                .Columns("ΔΙΕΚΟΨΕ").HeaderText = "Διέκοψε;"
                .Columns("ΔΙΕΚΟΨΕ").Width = 60

            End With

            Return True
        Catch
            Return False
        End Try
    End Function

End Class

' Mono's combo cell shows and parses the raw ID; this one looks the class's name up in its
' DataSource, as the combo column does on Windows.
Public Class DataGridViewComboBoxCellByName
    Inherits DataGridViewComboBoxCell

    Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As System.ComponentModel.TypeConverter, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
        For Each objRow As DataRowView In DataSource
            If objRow(ValueMember).Equals(value) Then Return objRow(DisplayMember)
        Next
        Return ""
    End Function

    Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal valueTypeConverter As System.ComponentModel.TypeConverter) As Object
        For Each objRow As DataRowView In DataSource
            If objRow(DisplayMember).Equals(formattedValue) Then Return objRow(ValueMember)
        Next
        Return DBNull.Value
    End Function
End Class

' Mono's grid deletes the selected rows at the Delete key without raising UserDeletingRow; this one
' raises it first there, and a cancel keeps the rows.
Public Class DataGridViewAskingDelete
    Inherits DataGridView

    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If e.KeyCode = Keys.Delete AndAlso Not IsCurrentCellInEditMode AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
            For Each objRow As DataGridViewRow In SelectedRows
                Dim objArgs As New DataGridViewRowCancelEventArgs(objRow)
                OnUserDeletingRow(objArgs)
                If objArgs.Cancel Then Return True
            Next
        End If
        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    ' Mono's grid does not take the focus when it is clicked, so once a message box has closed the
    ' keys go elsewhere; this one takes it, as on Windows.
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        Focus()
        MyBase.OnMouseDown(e)
    End Sub
End Class
