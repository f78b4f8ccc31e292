<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataGridView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grdView = New DataGridViewAskingDelete()
        Me.DatMaqhtes = New DataNavigator.DataNavigator()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.DatTaxeis = New DataNavigator.DataNavigator()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdView
        '
        Me.grdView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdView.Location = New System.Drawing.Point(2, 3)
        Me.grdView.MultiSelect = False
        Me.grdView.Name = "grdView"
        Me.grdView.Size = New System.Drawing.Size(542, 334)
        Me.grdView.TabIndex = 0
        '
        'DatMaqhtes
        '
        Me.DatMaqhtes.AllowAdd = True
        Me.DatMaqhtes.AllowDelete = True
        Me.DatMaqhtes.AllowEdit = True
        Me.DatMaqhtes.AutoSize = True
        Me.DatMaqhtes.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
        Me.DatMaqhtes.AutoUpdateAfterMove = True
        Me.DatMaqhtes.BackColorCaption = System.Drawing.Color.White
        Me.DatMaqhtes.ButtonsNavigationEnable = True
        Me.DatMaqhtes.Caption = Nothing
        Me.DatMaqhtes.CaptionWidth = 100
        Me.DatMaqhtes.FindTypeForString = DataNavigator.DataNavigator.FindTypeForStringEnum.Contains
        Me.DatMaqhtes.Location = New System.Drawing.Point(2, 267)
        Me.DatMaqhtes.MatchCaseForString = True
        Me.DatMaqhtes.Name = "DatMaqhtes"
        Me.DatMaqhtes.PrimaryKeyIncrementalType = DataNavigator.DataNavigator.PrimaryKeyIncrementalTypeEnum.AutoIncremental
        Me.DatMaqhtes.RefreshAfterInsert = True
        Me.DatMaqhtes.ShowAddButton = False
        Me.DatMaqhtes.ShowButtonToolTips = False
        Me.DatMaqhtes.ShowDeleteButton = False
        Me.DatMaqhtes.ShowSaveButton = False
        Me.DatMaqhtes.Size = New System.Drawing.Size(216, 25)
        Me.DatMaqhtes.TabIndex = 4
        Me.DatMaqhtes.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(581, 313)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(107, 24)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Κλείσιμο"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.Lime
        Me.btnSave.Location = New System.Drawing.Point(564, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(131, 24)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Αποθήκευση αλλαγών"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Αποθηκεύει συνολικά τις νέες εγγραφές, τροποποιήσεις, διαγραφές του grid")
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'DatTaxeis
        '
        Me.DatTaxeis.AllowAdd = True
        Me.DatTaxeis.AllowDelete = True
        Me.DatTaxeis.AllowEdit = True
        Me.DatTaxeis.AutoSize = True
        Me.DatTaxeis.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
        Me.DatTaxeis.AutoUpdateAfterMove = True
        Me.DatTaxeis.BackColorCaption = System.Drawing.Color.White
        Me.DatTaxeis.ButtonsNavigationEnable = True
        Me.DatTaxeis.Caption = Nothing
        Me.DatTaxeis.CaptionWidth = 100
        Me.DatTaxeis.FindTypeForString = DataNavigator.DataNavigator.FindTypeForStringEnum.Contains
        Me.DatTaxeis.Location = New System.Drawing.Point(292, 267)
        Me.DatTaxeis.MatchCaseForString = True
        Me.DatTaxeis.Name = "DatTaxeis"
        Me.DatTaxeis.PrimaryKeyIncrementalType = DataNavigator.DataNavigator.PrimaryKeyIncrementalTypeEnum.AutoIncremental
        Me.DatTaxeis.RefreshAfterInsert = True
        Me.DatTaxeis.ShowAddButton = False
        Me.DatTaxeis.ShowButtonToolTips = False
        Me.DatTaxeis.ShowDeleteButton = False
        Me.DatTaxeis.ShowSaveButton = False
        Me.DatTaxeis.Size = New System.Drawing.Size(216, 25)
        Me.DatTaxeis.TabIndex = 7
        Me.DatTaxeis.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.Pink
        Me.btnCancel.Location = New System.Drawing.Point(564, 42)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(131, 24)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Ακύρωση αλλαγών"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Ακυρώνει τις αλλαγές που έχουν γίνει μετά το τελευταίο save")
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'frmDataGridView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(700, 350)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.DatTaxeis)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.DatMaqhtes)
        Me.Controls.Add(Me.grdView)
        Me.MaximizeBox = False
        Me.Name = "frmDataGridView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DataNavigator Test - Επεξεργασία με DataGridView (Batch Processing)"
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdView As System.Windows.Forms.DataGridView
    Friend WithEvents DatMaqhtes As DataNavigator.DataNavigator
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents DatTaxeis As DataNavigator.DataNavigator
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
