''' <summary>
''' Collects search criteria from four text boxes and hands them to the caller through FindString as
''' a flat Object array of name/value pairs, such as a column name followed by its text, then
''' another name followed by a year as Integer. Load clears the previous array's elements in place,
''' OK rebuilds the pairs from the non-empty boxes, and the caller reads FindString after
''' DialogResult OK. The Validating handlers keep focus in the year or date box while its text fails
''' to convert.
''' </summary>
Public Class frmFindMaq
    Private strCreateFind As New ArrayList
    Private _strFind()
    Public Property FindString() As Object()
        Get
            Return _strFind
        End Get
        Set(ByVal value As Object())
            _strFind = value
        End Set
    End Property

    Private Sub frmFindMaq_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not _strFind Is Nothing Then
            If _strFind.Length > 0 Then
                Array.Clear(_strFind, 0, _strFind.Length)
            End If
        End If
        txtEpwnymo.Select()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The dialog may be shown again; only this OK's fields are given.
        strCreateFind.Clear()
        If txtEpwnymo.TextLength > 0 Then
            strCreateFind.Add("ΕΠΩΝΥΜΟ")
            strCreateFind.Add(txtEpwnymo.Text)
        End If
        If txtOnoma.TextLength > 0 Then
            strCreateFind.Add("ΟΝΟΜΑ")
            strCreateFind.Add(txtOnoma.Text)
        End If
        If txtEtosGen.TextLength > 0 Then
            strCreateFind.Add("ΕΤΟΣ_ΓΕΝΝΗΣΗΣ")
            strCreateFind.Add(CInt(txtEtosGen.Text))
        End If
        If txtHmeromEggr.TextLength > 0 Then
            strCreateFind.Add("ΗΜΕΡΟΜ_ΕΓΓΡΑΦΗΣ")
            strCreateFind.Add(CDate(txtHmeromEggr.Text))
        End If
        If strCreateFind.Count > 0 Then
            _strFind = strCreateFind.ToArray
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtEtosGen_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEtosGen.Validating
        Try
            If txtEtosGen.TextLength = 0 Then Exit Sub
            Dim intTemp As Integer = txtEtosGen.Text
            e.Cancel = False
        Catch
            MsgBox("Μη έγκυρο έτος γέννησης", MsgBoxStyle.Exclamation, "Ετος γέννησης")
            e.Cancel = True
        End Try
    End Sub

    Private Sub txtHmeromEggr_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtHmeromEggr.Validating
        Try
            If txtHmeromEggr.TextLength = 0 Then Exit Sub
            Dim dtsTemp As Date = txtHmeromEggr.Text
            e.Cancel = False
        Catch
            MsgBox("Μη έγκυρη Ημερ/νία εγγραφής", MsgBoxStyle.Exclamation, "Ημερ/νία εγγραφής")
            e.Cancel = True
        End Try
    End Sub

End Class
