' Edits the rows of the ΜΑΘΗΤΕΣ table through the DatMaqhtes navigator and uses DatTaxeis only as
' the list behind cboTaxeis. Load opens both navigators on one connection string, and Binding ties
' the form's controls to DatMaqhtes fields, with Format and Parse handlers for the date, Boolean
' and emptied-text cases. The navigator's Add, Save and Delete events go to AddNewMaq, SaveMaq and
' DelMaq. These share EdMode and CurrentPos: AddNewMaq stores them, and SaveMaq and DelMaq read
' EdMode to choose between the pending-add path and the edit or delete path. They also re-enable
' the buttons that AddNewMaq or an empty table turned off.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Data.DataRowState
Imports System.Math
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DataNavigator.DataNavigator

Public Class frmKarteles

    ''' <summary>
    ''' Built once in Load and passed to both Open calls, so both navigators read the same database
    ''' file.
    ''' </summary>
    Private strConn As String
    ''' <summary>
    ''' Position held before RsAddNew, so that cancelling the add in DelMaq can return to the row
    ''' that was shown.
    ''' </summary>
    Private CurrentPos As Integer

    ''' <summary>
    ''' Copy of DatMaqhtes.RsMode taken after an add, a save or a delete; while it equals AddNew,
    ''' Delete means cancel the new row and Save skips the AllowEdit check.
    ''' </summary>
    Private EdMode As EnumRsMode

    ''' <summary>
    ''' True only while SaveMaq runs RsUpdate, so that txtField_TextChanged does not write DBNull
    ''' into the row while the update changes the bound texts.
    ''' </summary>
    Private _isRefreshing As Boolean = False

    Private Sub frmKarteles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Close errors are ignored, so both navigators are still closed and released even when
        ' Load closed the form before opening them.
        On Error Resume Next
        DatMaqhtes.Close()
        DatTaxeis.Close()
        DatMaqhtes = Nothing
        DatTaxeis = Nothing
    End Sub

    Private Sub frmKarteles_Load(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                                Handles MyBase.Load
        Try
            ' The executable's full path is followed by "\..\", which steps back over the file
            ' name; C:\App\x.exe\..\ΜΑΘΗΤΕΣ.MDB resolves to C:\App\ΜΑΘΗΤΕΣ.MDB.
            strConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & _
                        Application.ExecutablePath & "\..\ΜΑΘΗΤΕΣ.MDB"

            'Να ανοίξει το recordset των 'ΜΑΘΗΤΕΣ'
            If (DatMaqhtes.Open(strConn, "Select * from ΜΑΘΗΤΕΣ order by ΕΠΩΝΥΜΟ,ΟΝΟΜΑ", CommandType.Text) = False) Then
                ' A failed open closes the form and leaves at once, so Binding never runs on a
                ' navigator without data.
                Me.Close()
                Exit Sub
            End If
            'Να ανοίξει το recordset των 'ΤΑΞΕΙΣ'
            If (DatTaxeis.Open(strConn, "Select * from ΤΑΞΕΙΣ order by ΤΑΞΗ", CommandType.Text) = False) Then
                Me.Close()
                Exit Sub
            End If

            ' The combo's list source is set before Binding binds cboTaxeis to the ΤΑΞΗ field of
            ' DatMaqhtes, so the bound value can be matched against the list.
            With cboTaxeis
              .DataSource = DatTaxeis.objDataView
              .DisplayMember = "ΤΑΞΗ"
              .ValueMember = "ID"
            End With

            Binding(DatMaqhtes)

            ' Αν είναι άδειος ο πίνακας, να απενεργοποιηθούν οι εντολές πλοήγησης
            If DatMaqhtes.RsEmpty = True Then
                ' On an empty table, navigation and Find, Sort and Filter stay off until a new row
                ' is saved, because SaveMaq turns them back on.
                DatMaqhtes.ButtonsNavigationEnable = False
                DisableAllButtonsInOtherToolbar()
            End If
        Catch

            ' Any exception raised while opening or binding ends here, and the form closes after
            ' the message.
            MsgBox("Δεν μπορώ να ανοίξω τη φόρμα.", _
                      vbCritical Or MsgBoxStyle.ApplicationModal, "Σφάλμα")
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The navigator's Add, Delete and Save buttons only forward to the form's record routines;
    ''' Delete also cancels a pending add, as DelMaq shows.
    ''' </summary>
    Private Sub DatMaqhtes_OnButtonAddClick(ByVal sender As System.Object) Handles DatMaqhtes.OnButtonAddClick
        AddNewMaq()
    End Sub

    Private Sub DatMaqhtes_OnButtonDeleteClick(ByVal sender As Object) Handles DatMaqhtes.OnButtonDeleteClick
        DelMaq()
    End Sub

    Private Sub DatMaqhtes_OnButtonSaveClick(ByVal sender As Object) Handles DatMaqhtes.OnButtonSaveClick
        SaveMaq()
    End Sub

    Private Sub DatMaqhtes_OnDataError(ByVal sender As Object, ByVal err As String) Handles DatMaqhtes.OnDataError
        MsgBox(err, vbCritical Or MsgBoxStyle.ApplicationModal, "Σφάλμα δεδομένων")
    End Sub

    Private Sub DatTaxeis_OnDataError(ByVal sender As Object, ByVal err As String) Handles DatTaxeis.OnDataError
        MsgBox(err, vbCritical Or MsgBoxStyle.ApplicationModal, "Σφάλμα")
    End Sub
    Private Sub DatMaqhtes_OnMoving(ByVal sender As Object, ByVal Direction As MovingDirectionEnum, ByRef CancelMove As Boolean) Handles DatMaqhtes.OnMoving

    End Sub

    Private Sub DatMaqhtes_OnMoveComplete(ByVal sender As System.Object) Handles DatMaqhtes.OnMoveComplete
        ' Every completed move rewrites the "n / total" caption.
        ShowPosition(DatMaqhtes)
    End Sub

    Private Sub txtField_TextChanged(ByVal sender As Object, e As System.EventArgs) _
                            Handles txtEtosGen.TextChanged, _
                                    txtHmeromEisagogis.TextChanged
        If Not _isRefreshing Then
            ' The two text boxes share this handler, and the late-bound Name of the sender decides
            ' which field is set to Null.
            Select Case sender.name

                'Αν διαγράψει το κείμενο, να δώσει τιμή Null.
                Case "txtEtosGen"
                    ' An empty box skips Validating, so the field of the row shown, if any, is set
                    ' to DBNull here. Without this the cleared value would never reach the row as Null.
                    If txtEtosGen.TextLength = 0 And DatMaqhtes.RsPosition() >= 0 Then
                        DatMaqhtes.objDataView(DatMaqhtes.RsPosition()).Item("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ") = System.DBNull.Value
                    End If

                Case "txtHmeromEisagogis"
                    ' Same rule as for txtEtosGen, applied to the ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ field.
                    If txtHmeromEisagogis.TextLength = 0 And DatMaqhtes.RsPosition() >= 0 Then
                        DatMaqhtes.objDataView(DatMaqhtes.RsPosition()).Item("ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ") = System.DBNull.Value
                    End If

            End Select
        End If
    End Sub

    Private Sub txtEtosGen_Validating(ByVal sender As Object, _
                                        ByVal e As System.ComponentModel.CancelEventArgs) _
                             Handles txtEtosGen.Validating

        ' Μόνο αν υπάρχει κείμενο στο txtEtosGen
        If txtEtosGen.TextLength <> 0 Then
            ' The implicit String-to-Int32 conversion throws on text that is not a number, so
            ' "1990" passes and "19a0" ends in the Catch block.
            Try
                ' Μετατρέπεται σε αριθμό
                Dim EtosGen As Int32 = txtEtosGen.Text
                ' Δεν συνέβη τίποτα (δεν υπήρξε λάθος στην προηγούμενη γραμμή) 
                ' άρα είναι αριθμός, χωρίς έλεγχο περιοχής!!!
                e.Cancel = False

            Catch

                MsgBox("Δεν έχετε εισάγει έγκυρo αριθμό στο έτος γέννησης - " _
                            & txtEtosGen.Text, vbExclamation Or vbApplicationModal, _
                                                        "Λάθος αριθμός στο Έτος γέννησης")

                ' Υπήρχε λάθος, άρα δεν έγινε μετατροπή σε αριθμό,
                ' να μην μπορεί να αφήσει το πεδίο. 
                e.Cancel = True
            End Try
        End If
    End Sub


    Private Sub txtHmeromEisagogis_Validating(ByVal sender As Object, _
                             ByVal e As System.ComponentModel.CancelEventArgs) _
                             Handles txtHmeromEisagogis.Validating

        ' Μόνο αν υπάρχει κείμενο στο txtHmeromEisagogis
        If txtHmeromEisagogis.TextLength <> 0 Then

            ' The String-to-Date conversion follows the current culture, so the day and month
            ' order it accepts depends on the system settings.
            Try
                ' Μετατρέπεται σε ημερομηνία
                Dim HmeromEisagogis As Date = txtHmeromEisagogis.Text
                e.Cancel = False

            Catch

                MsgBox("Δεν έχετε εισάγει έγκυρη ημερομηνία = " _
                       & txtHmeromEisagogis.Text, vbExclamation Or vbApplicationModal, _
                                        "Λάθος ημερ/νία εγγραφής")

                ' Υπήρχε λάθος, άρα δεν έγινε μετατροπή σε ημερομηνία,
                ' οπότε, να παραμείνει το focus στο txtHmeromEisagogis.
                e.Cancel = True
            End Try
        End If
    End Sub

    'Tool Bar Buttons :
    Private Sub TbrBtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbrBtnFind.Click
        ' A new find dialog is created on each click and disposed after it closes, whatever the
        ' result.
        Dim frmFindMaq As New frmFindMaq

        If frmFindMaq.ShowDialog = DialogResult.OK Then
            Try
                ' Επωνυμία Μαθητή
                If frmFindMaq.FindString Is Nothing = False Then

                    ' The search matches any ΕΠΩΝΥΜΟ that contains the typed text, ignoring case,
                    ' so "abc" also finds "XABCY".
                    DatMaqhtes.FindTypeForString = FindTypeForStringEnum.Contains
                    DatMaqhtes.MatchCaseForString = False

                    ' Αν βρει, βρίσκει το πρώτο από πάνω.

                    If DatMaqhtes.RsFind(frmFindMaq.FindString) Then
                        ShowPosition(DatMaqhtes)
                    Else
                        MsgBox("Δεν βρέθηκε", vbInformation Or MsgBoxStyle.ApplicationModal, "Εύρεση")
                    End If
                End If
            Catch ex As System.Exception
                MsgBox(ex.Message)
            End Try
        End If
        frmFindMaq.Dispose()
    End Sub

    Private Sub TbrBtnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                        Handles TbrBtnSortASC.Click, TbrBtnSortDESC.Click
        With DatMaqhtes

            Select Case sender.name

                Case "TbrBtnSortASC"
                    ' Both sorts keep ΟΝΟΜΑ ascending as the second key, so only the order of the
                    ' surnames flips; the two buttons are checked so that only one shows as
                    ' active.
                    .RsSort("ΕΠΩΝΥΜΟ ASC", "ΟΝΟΜΑ ASC")
                    TbrBtnSortASC.Checked = True
                    TbrBtnSortDESC.Checked = False

                Case "TbrBtnSortDESC"
                    .RsSort("ΕΠΩΝΥΜΟ DESC", "ΟΝΟΜΑ ASC")
                    TbrBtnSortASC.Checked = False
                    TbrBtnSortDESC.Checked = True

            End Select
            ' After re-sorting, the first row of the new order is shown.
            .RsMoveFirst()
        End With
    End Sub

    Private Sub TbrBtnSetFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbrBtnSetFilter.Click
        Dim strFilter As String = ""

        ' InputBox returns an empty string on Cancel as well as on empty input, so in both cases
        ' the current filter stays as it is.
        strFilter = InputBox("Δώστε ολόκληρο ή το αρχικό μέρος Επωνύμου για φιλτράρισμα :", "Φίλτρο", strFilter)

        If strFilter.Length > 0 Then
            ' Quotes are doubled and % is appended, so the input O'Ne becomes ΕΠΩΝΥΜΟ LIKE
            ' 'O''Ne%' and matches surnames that start with O'Ne.
            DatMaqhtes.RsFilter("ΕΠΩΝΥΜΟ LIKE '" & strFilter.Replace("'", "''") & "%'")
            ShowPosition(DatMaqhtes)
            TbrBtnFilterOff.Visible = True
        End If
    End Sub

    Private Sub TbrBtnFilterOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbrBtnFilterOff.Click
        ' An empty filter string removes the filter; the off button is hidden again until a new
        ' filter is set.
        DatMaqhtes.RsFilter("")
        DatMaqhtes.RsMoveFirst()
        ShowPosition(DatMaqhtes)
        TbrBtnFilterOff.Visible = False
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called from Load and again from SaveMaq after an add. Plain text fields are bound by name,
    ''' while the date and Boolean fields use Binding objects so their Format and Parse handlers can
    ''' convert values.
    ''' </summary>
    Private Sub Binding(ByRef dat As DataNavigator.DataNavigator)
        Try
            With dat
                .BindData(txtEpwnymo, "ΕΠΩΝΥΜΟ")
                .BindData(txtOnoma, "ΟΝΟΜΑ")
                .BindData(txtEtosGen, "ΕΤΟΣ_ΓΕΝΝΗΣΗΣ")
                ' Mono's binding keeps the focus in a box whose text does not parse, so an
                ' emptied box parses to Null.
                AddHandler txtEtosGen.DataBindings(0).Parse, AddressOf txtEmpty_ParseNull

                Dim bdtxtDateInsert As Binding = New Binding("Text", _
                        dat.objDataView, "ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ")
                ' Ανάγκη συνέχισης συνδέσεων, δημιουργώντας τα παρακάτω, διότι το πεδίο 
                ' τύπου SHORT DATE.
                AddHandler bdtxtDateInsert.Format, AddressOf txtDateInsert_FormatDate
                AddHandler bdtxtDateInsert.Parse, AddressOf txtDateInsert_ParseDate
                ' Parse handlers run in the order they were added. ParseDate first turns a string
                ' into a DateTime; if the box is empty, the parse fails, the value stays "", and
                ' ParseNull then turns it into DBNull.
                AddHandler bdtxtDateInsert.Parse, AddressOf txtEmpty_ParseNull

                .BindData(txtHmeromEisagogis, bdtxtDateInsert)
                ' Σύνδεση με Combobox.
                .BindData(cboTaxeis, "ΤΑΞΗ")

                ' Ανάγκη συνέχισης συνδέσεων, δημιουργώντας τα παρακάτω, διότι το πεδίο 
                ' είναι τύπου Boolean.
                Dim bdchkDiek As Binding = New Binding("Checked", _
                        dat.objDataView, "ΔΙΕΚΟΨΕ")
                AddHandler bdchkDiek.Format, AddressOf chkDiek_FormatBool
                AddHandler bdchkDiek.Parse, AddressOf chkDiek_ParseBool
                .BindData(chkDiekopse, bdchkDiek)
            End With

        Catch
            MsgBox("Δεν μπορώ να συνδέσω τα πεδία.", vbCritical Or MsgBoxStyle.ApplicationModal, "Σφάλμα")
        End Try
    End Sub
    ''' <summary>
    ''' RsPosition counts from zero, so the fifth of 12 rows shows "5 / 12"; while a filter is set,
    ''' " (Φίλτρο)" is added to the caption.
    ''' </summary>
    Private Sub ShowPosition(ByVal Dat As DataNavigator.DataNavigator)

        With Dat
            .Caption = (.RsPosition + 1).ToString & " / " & .RsCount.ToString
            If Dat.FilterText <> "" Then .Caption &= " (Φίλτρο)"
        End With
    End Sub

    ''' <summary>
    ''' Acts only when a DateTime is being shown as text; DBNull and other values pass through
    ''' unchanged. ToShortDateString drops the time part and uses the culture's short date pattern.
    ''' </summary>
    Private Sub txtDateInsert_FormatDate(
                  ByVal sender As Object, ByVal e As ConvertEventArgs)
        Dim newDate As Date

        If (e.DesiredType.Equals(GetType(String))) = False _
            Then Exit Sub

        If (e.Value.GetType.Equals(GetType(DateTime))) = False _
            Then Exit Sub

        newDate = CDate(e.Value)
        e.Value = newDate.ToShortDateString
    End Sub

    ''' <summary>
    ''' Acts only when text is going back to a DateTime field. On a parse failure e.Value keeps the
    ''' original string, which then reaches txtEmpty_ParseNull.
    ''' </summary>
    Private Sub txtDateInsert_ParseDate(
                  ByVal sender As Object, ByVal e As ConvertEventArgs)
        Dim newDate As String

        If (e.DesiredType.Equals(GetType(DateTime))) = False _
            Then Exit Sub

        If (e.Value.GetType.Equals(GetType(String))) = False _
            Then Exit Sub

        newDate = CStr(e.Value)

        Try
            e.Value = DateTime.Parse(newDate)
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Only an exact empty string becomes DBNull; Nothing and values that are not strings make the
    ''' Equals call False and are left as they are.
    ''' </summary>
    Private Sub txtEmpty_ParseNull(ByVal sender As Object, ByVal e As ConvertEventArgs)
        If "".Equals(e.Value) Then e.Value = DBNull.Value
    End Sub

    ''' <summary>
    ''' DBNull becomes False first, so the CheckBox always receives a Boolean; any other value is
    ''' then normalised to True or False by a late-bound comparison.
    ''' </summary>
    Private Sub chkDiek_FormatBool(ByVal sender As Object, ByVal e As ConvertEventArgs)
        If e.Value Is DBNull.Value Then e.Value = False

        If e.Value = True Then
            e.Value = True
        Else
            e.Value = False
        End If
    End Sub

    ''' <summary>
    ''' Values other than True or False fall through the Select Case and are left unchanged.
    ''' </summary>
    Private Sub chkDiek_ParseBool(ByVal sender As Object, ByVal e As ConvertEventArgs)
        Select Case e.Value
            Case True
                e.Value = True
            Case False
                e.Value = False
        End Select
    End Sub

    ''' <summary>
    ''' Items are found by their Name key in TbrOther; this routine and
    ''' EnableAllButtonsInOtherToolbar touch the same three items and are used in pairs.
    ''' </summary>
    Private Sub DisableAllButtonsInOtherToolbar()
        With TbrOther.Items
            .Item("TbrBtnFind").Enabled = False
            .Item("TbrBtnSort").Enabled = False
            .Item("TbrBtnFilter").Enabled = False
        End With
    End Sub

    Private Sub EnableAllButtonsInOtherToolbar()
        With TbrOther.Items
            .Item("TbrBtnFind").Enabled = True
            .Item("TbrBtnSort").Enabled = True
            .Item("TbrBtnFilter").Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Refuses the add when AllowAdd is off. Otherwise it stores the current position and mode and
    ''' locks navigation, so that the new row can only be saved or cancelled.
    ''' </summary>
    Private Sub AddNewMaq()

        ' Αν δεν επιτρέπεται η προσθήκη, να βγεί μήνυμα.
        If DatMaqhtes.AllowAdd = False Then

            MsgBox("Δεν επιτρέπεται η εισαγωγή εγγραφών", _
                   vbInformation Or MsgBoxStyle.ApplicationModal, "Μη επιτρεπτή εισαγωγή")

            Exit Sub
        End If

        CurrentPos = DatMaqhtes.RsPosition

        If DatMaqhtes.RsAddNew = False Then
            Exit Sub
        End If

        ' The count is reduced by one to leave out the new row, so with 12 saved rows RsCount is
        ' 13 and the caption reads "+ / 12".
        DatMaqhtes.Caption = "+ / " & (DatMaqhtes.RsCount - 1).ToString

        ' Κρατάει ποιο είναι το είδος της προσθήκης
        EdMode = DatMaqhtes.RsMode

        ' Απενεργοποίηση όλων των κουμπιών, για αποφυγή
        ' προβλήματος από ακύρωση εισαγωγής νέας εγγραφής.
        DatMaqhtes.ButtonsNavigationEnable = False
        DisableAllButtonsInOtherToolbar()

        ' Puts the cursor in the surname box, so typing starts in the first field of the new row.
        txtEpwnymo.Select()

    End Sub

    ''' <summary>
    ''' Saves the current row. A pending add skips the AllowEdit check, because AllowAdd was already
    ''' checked in AddNewMaq.
    ''' </summary>
    Private Sub SaveMaq()
        Dim LastName As String

        ' Αν δεν επιτρέπεται η ενημέρωση, να βγεί μήνυμα για
        ' μη επιτρεπτή επεξεργαρία.
        If EdMode <> EnumRsMode.AddNew And _
           DatMaqhtes.AllowEdit = False Then

            MsgBox("Δεν επιτρέπεται η μεταβολή των εγγραφών", _
                   vbInformation Or MsgBoxStyle.ApplicationModal, "Μη επιτρεπτή μεταβολή")

            Exit Sub
        End If

        ' To Update, γίνεται αφού άλλαξαν πεδία.
        LastName = txtEpwnymo.Text

        ' The flag is raised only for the update, so TextChanged events fired by RsUpdate do not
        ' write DBNull into the row.
        _isRefreshing = True
        DatMaqhtes.RsUpdate()
        _isRefreshing = False

        ' Αν ήταν Προσθήκη εγγραφής, να γίνει refresh και αναζήτηση της νέας εισχθείσας εγγραφής
        If EdMode = EnumRsMode.AddNew Then
            ' After an add, the fields are bound again and the saved row is found by the surname
            ' that was read before RsUpdate, so the form shows the new row.
            Me.Cursor = Cursors.WaitCursor
            Binding(DatMaqhtes)
            DatMaqhtes.RsFind("ΕΠΩΝΥΜΟ", LastName)
            ShowPosition(DatMaqhtes)
            Me.Cursor = Cursors.Default
        End If

        ' Reading the mode back ends the add state, so the next Delete deletes a row again instead
        ' of cancelling an add.
        EdMode = DatMaqhtes.RsMode

        'Ενεργοποίηση όλων των κουμπιών
        DatMaqhtes.ButtonsNavigationEnable = True
        EnableAllButtonsInOtherToolbar()
    End Sub

    ''' <summary>
    ''' For a pending add, Yes cancels the new row and returns to CurrentPos. Otherwise, when
    ''' AllowDelete is on, Yes deletes the shown row. Answering No leaves the routine before the
    ''' buttons change, so a pending add keeps the buttons locked.
    ''' </summary>
    Private Sub DelMaq()

        Dim ret As Integer
        Dim Mesg As String

        If EdMode = EnumRsMode.AddNew Then

            Mesg = "Θέλετε να ακυρώσετε την εισαγωγή;"

            ret = MsgBox(Mesg, MsgBoxStyle.Question Or _
                                        MsgBoxStyle.YesNo, "Ακύρωση εισαγωγής")

            If ret = MsgBoxResult.Yes Then
                DatMaqhtes.RsCancelUpdate()
                DatMaqhtes.RsGotoRecord(CurrentPos)
            Else
                Exit Sub
            End If

        Else

            If DatMaqhtes.AllowDelete = False Then

                MsgBox("Δεν επιτρέπεται η διαγραφή εγγραφών", _
                       vbInformation Or MsgBoxStyle.ApplicationModal, "Μη επιτρεπτή διαγραφή")

                Exit Sub
            End If

            Mesg = "Θέλετε να διαγράψετε την εγγραφή;"

            ret = MsgBox(Mesg, MsgBoxStyle.Question Or _
                                        MsgBoxStyle.YesNo, "Διαγραφή εγγραφής")

            If ret = MsgBoxResult.Yes Then
                DatMaqhtes.RsDelete()
            Else
                Exit Sub
            End If

        End If

        ' Αν ο πίνακας αδειάσει, απενεργοποιούνται όλα τα κουμπιά
        If DatMaqhtes.RsEmpty Then
            DatMaqhtes.ButtonsNavigationEnable = False
            DisableAllButtonsInOtherToolbar()
        Else
            DatMaqhtes.ButtonsNavigationEnable = True
            EnableAllButtonsInOtherToolbar()
            EdMode = DatMaqhtes.RsMode
        End If
        ShowPosition(DatMaqhtes)
    End Sub

    Private Sub TbrBtnDublicates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbrBtnDublicates.Click
        Dim j As Integer

        ' Receives either Nothing or the repeated ΕΠΩΝΥΜΟ values; each value is put on its own
        ' line of a single message.
        Dim arrDublicates() = DatMaqhtes.RsFindDuplicates("ΕΠΩΝΥΜΟ")

        If arrDublicates Is Nothing = False Then
            Dim s As String = ""

            For j = 0 To arrDublicates.Length - 1
                s = s & arrDublicates(j) & vbCrLf
            Next
            MsgBox(s, vbInformation, "Διπλά Επώνυμα :")
        Else
            MsgBox("Δεν βρέθηκαν διπλά Επώνυμα", vbInformation, "Διπλές τιμές")
        End If
    End Sub
End Class
