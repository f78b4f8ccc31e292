' The program's main window: one button for each of its two screens.
Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point. Visual styles are turned on before the first form is created, which is the
    ''' order WinForms needs.
    ''' </summary>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmMain)
    End Sub

    Public Sub New()
        Dim btnKarteles As New Button With {.Text = "Άποψη καρτελών", .Dock = DockStyle.Top, .Height = 40}
        Dim btnDataGridView As New Button With {.Text = "Επεξεργασία με DataGridView", .Dock = DockStyle.Bottom, .Height = 40}
        ' Each click builds a new screen, so no screen keeps any state from an earlier showing.
        AddHandler btnKarteles.Click, Sub() ShowScreen(New frmKarteles)
        AddHandler btnDataGridView.Click, Sub() ShowScreen(New frmDataGridView)
        Controls.AddRange(New Control() {btnKarteles, btnDataGridView})
        ClientSize = New Size(260, 80)
        StartPosition = FormStartPosition.CenterScreen
        Text = "DataNavigator Test"
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the screen closes. A modal form is only hidden when it closes, so it
    ''' is disposed here.
    ''' </summary>
    Private Sub ShowScreen(ByVal frm As Form)
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
