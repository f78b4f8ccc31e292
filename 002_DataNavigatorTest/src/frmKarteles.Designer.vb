<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKarteles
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKarteles))
        Me.DatMaqhtes = New DataNavigator.DataNavigator()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DatTaxeis = New DataNavigator.DataNavigator()
        Me.chkDiekopse = New System.Windows.Forms.CheckBox()
        Me.cboTaxeis = New System.Windows.Forms.ComboBox()
        Me.txtHmeromEisagogis = New System.Windows.Forms.TextBox()
        Me.txtEtosGen = New System.Windows.Forms.TextBox()
        Me.txtOnoma = New System.Windows.Forms.TextBox()
        Me.txtEpwnymo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TbrOther = New System.Windows.Forms.ToolStrip()
        Me.TbrBtnFind = New System.Windows.Forms.ToolStripButton()
        Me.TbrBtnSort = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TbrBtnSortASC = New System.Windows.Forms.ToolStripMenuItem()
        Me.TbrBtnSortDESC = New System.Windows.Forms.ToolStripMenuItem()
        Me.TbrBtnFilter = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TbrBtnSetFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.TbrBtnFilterOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TbrBtnDublicates = New System.Windows.Forms.ToolStripButton()
        Me.Panel1.SuspendLayout()
        Me.TbrOther.SuspendLayout()
        Me.SuspendLayout()
        '
        'DatMaqhtes
        '
        Me.DatMaqhtes.AllowAdd = True
        Me.DatMaqhtes.AllowDelete = True
        Me.DatMaqhtes.AllowEdit = True
        Me.DatMaqhtes.AutoSize = True
        Me.DatMaqhtes.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DatMaqhtes.AutoUpdateAfterMove = True
        Me.DatMaqhtes.BackColorCaption = System.Drawing.Color.White
        Me.DatMaqhtes.ButtonsNavigationEnable = True
        Me.DatMaqhtes.Caption = Nothing
        Me.DatMaqhtes.CaptionWidth = 100
        Me.DatMaqhtes.FindTypeForString = DataNavigator.DataNavigator.FindTypeForStringEnum.Contains
        Me.DatMaqhtes.Location = New System.Drawing.Point(-1, 0)
        Me.DatMaqhtes.MatchCaseForString = True
        Me.DatMaqhtes.Name = "DatMaqhtes"
        Me.DatMaqhtes.PrimaryKeyIncrementalType = DataNavigator.DataNavigator.PrimaryKeyIncrementalTypeEnum.ManualIncremental
        Me.DatMaqhtes.RefreshAfterInsert = True
        Me.DatMaqhtes.ShowAddButton = True
        Me.DatMaqhtes.ShowButtonToolTips = True
        Me.DatMaqhtes.ShowDeleteButton = True
        Me.DatMaqhtes.ShowSaveButton = True
        Me.DatMaqhtes.Size = New System.Drawing.Size(297, 25)
        Me.DatMaqhtes.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.DatTaxeis)
        Me.Panel1.Controls.Add(Me.chkDiekopse)
        Me.Panel1.Controls.Add(Me.cboTaxeis)
        Me.Panel1.Controls.Add(Me.txtHmeromEisagogis)
        Me.Panel1.Controls.Add(Me.txtEtosGen)
        Me.Panel1.Controls.Add(Me.txtOnoma)
        Me.Panel1.Controls.Add(Me.txtEpwnymo)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(449, 168)
        Me.Panel1.TabIndex = 1
        '
        'DatTaxeis
        '
        Me.DatTaxeis.AllowAdd = True
        Me.DatTaxeis.AllowDelete = True
        Me.DatTaxeis.AllowEdit = True
        Me.DatTaxeis.AutoSize = True
        Me.DatTaxeis.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DatTaxeis.AutoUpdateAfterMove = True
        Me.DatTaxeis.BackColorCaption = System.Drawing.Color.White
        Me.DatTaxeis.ButtonsNavigationEnable = True
        Me.DatTaxeis.Caption = Nothing
        Me.DatTaxeis.CaptionWidth = 100
        Me.DatTaxeis.FindTypeForString = DataNavigator.DataNavigator.FindTypeForStringEnum.Contains
        Me.DatTaxeis.Location = New System.Drawing.Point(213, 113)
        Me.DatTaxeis.MatchCaseForString = True
        Me.DatTaxeis.Name = "DatTaxeis"
        Me.DatTaxeis.PrimaryKeyIncrementalType = DataNavigator.DataNavigator.PrimaryKeyIncrementalTypeEnum.ManualIncremental
        Me.DatTaxeis.RefreshAfterInsert = True
        Me.DatTaxeis.ShowAddButton = False
        Me.DatTaxeis.ShowButtonToolTips = False
        Me.DatTaxeis.ShowDeleteButton = False
        Me.DatTaxeis.ShowSaveButton = False
        Me.DatTaxeis.Size = New System.Drawing.Size(216, 25)
        Me.DatTaxeis.TabIndex = 3
        Me.DatTaxeis.Visible = False
        '
        'chkDiekopse
        '
        Me.chkDiekopse.AutoSize = True
        Me.chkDiekopse.Location = New System.Drawing.Point(354, 62)
        Me.chkDiekopse.Name = "chkDiekopse"
        Me.chkDiekopse.Size = New System.Drawing.Size(15, 14)
        Me.chkDiekopse.TabIndex = 6
        Me.chkDiekopse.UseVisualStyleBackColor = True
        '
        'cboTaxeis
        '
        Me.cboTaxeis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaxeis.FormattingEnabled = True
        Me.cboTaxeis.Location = New System.Drawing.Point(351, 30)
        Me.cboTaxeis.Name = "cboTaxeis"
        Me.cboTaxeis.Size = New System.Drawing.Size(78, 21)
        Me.cboTaxeis.TabIndex = 5
        '
        'txtHmeromEisagogis
        '
        Me.txtHmeromEisagogis.Location = New System.Drawing.Point(76, 118)
        Me.txtHmeromEisagogis.Name = "txtHmeromEisagogis"
        Me.txtHmeromEisagogis.Size = New System.Drawing.Size(87, 20)
        Me.txtHmeromEisagogis.TabIndex = 4
        '
        'txtEtosGen
        '
        Me.txtEtosGen.Location = New System.Drawing.Point(76, 87)
        Me.txtEtosGen.Name = "txtEtosGen"
        Me.txtEtosGen.Size = New System.Drawing.Size(87, 20)
        Me.txtEtosGen.TabIndex = 3
        '
        'txtOnoma
        '
        Me.txtOnoma.Location = New System.Drawing.Point(76, 59)
        Me.txtOnoma.Name = "txtOnoma"
        Me.txtOnoma.Size = New System.Drawing.Size(193, 20)
        Me.txtOnoma.TabIndex = 2
        '
        'txtEpwnymo
        '
        Me.txtEpwnymo.Location = New System.Drawing.Point(76, 31)
        Me.txtEpwnymo.Name = "txtEpwnymo"
        Me.txtEpwnymo.Size = New System.Drawing.Size(193, 20)
        Me.txtEpwnymo.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(297, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Διέκοψε :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(297, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Τάξη :"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(11, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 34)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Ημερ/νία εγγραφής :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Έτος γένν, :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Όνομα :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Επώνυμο :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(5, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(169, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ΚΑΡΤΕΛΑ ΜΑΘΗΤΗ"
        '
        'TbrOther
        '
        Me.TbrOther.Dock = System.Windows.Forms.DockStyle.None
        Me.TbrOther.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TbrBtnFind, Me.TbrBtnSort, Me.TbrBtnFilter, Me.TbrBtnDublicates})
        Me.TbrOther.Location = New System.Drawing.Point(308, 0)
        Me.TbrOther.Name = "TbrOther"
        Me.TbrOther.Size = New System.Drawing.Size(145, 25)
        Me.TbrOther.TabIndex = 2
        '
        'TbrBtnFind
        '
        Me.TbrBtnFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbrBtnFind.Image = CType(resources.GetObject("TbrBtnFind.Image"), System.Drawing.Image)
        Me.TbrBtnFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbrBtnFind.Name = "TbrBtnFind"
        Me.TbrBtnFind.Size = New System.Drawing.Size(23, 22)
        Me.TbrBtnFind.Text = "Εύρεση μαθητή"
        '
        'TbrBtnSort
        '
        Me.TbrBtnSort.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbrBtnSort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TbrBtnSortASC, Me.TbrBtnSortDESC})
        Me.TbrBtnSort.Image = CType(resources.GetObject("TbrBtnSort.Image"), System.Drawing.Image)
        Me.TbrBtnSort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbrBtnSort.Name = "TbrBtnSort"
        Me.TbrBtnSort.Size = New System.Drawing.Size(29, 22)
        Me.TbrBtnSort.Text = "Ταξινόμηση"
        '
        'TbrBtnSortASC
        '
        Me.TbrBtnSortASC.Checked = True
        Me.TbrBtnSortASC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TbrBtnSortASC.Name = "TbrBtnSortASC"
        Me.TbrBtnSortASC.Size = New System.Drawing.Size(188, 22)
        Me.TbrBtnSortASC.Text = "Αυξουσα ταξινόμηση"
        '
        'TbrBtnSortDESC
        '
        Me.TbrBtnSortDESC.Name = "TbrBtnSortDESC"
        Me.TbrBtnSortDESC.Size = New System.Drawing.Size(188, 22)
        Me.TbrBtnSortDESC.Text = "Φθίνουσα ταξινόμηση"
        '
        'TbrBtnFilter
        '
        Me.TbrBtnFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbrBtnFilter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TbrBtnSetFilter, Me.TbrBtnFilterOff})
        Me.TbrBtnFilter.Image = CType(resources.GetObject("TbrBtnFilter.Image"), System.Drawing.Image)
        Me.TbrBtnFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbrBtnFilter.Name = "TbrBtnFilter"
        Me.TbrBtnFilter.Size = New System.Drawing.Size(29, 22)
        Me.TbrBtnFilter.Text = "Φίλτρο"
        '
        'TbrBtnSetFilter
        '
        Me.TbrBtnSetFilter.Name = "TbrBtnSetFilter"
        Me.TbrBtnSetFilter.Size = New System.Drawing.Size(206, 22)
        Me.TbrBtnSetFilter.Text = "Καθορισμός φίλτρου..."
        '
        'TbrBtnFilterOff
        '
        Me.TbrBtnFilterOff.Name = "TbrBtnFilterOff"
        Me.TbrBtnFilterOff.Size = New System.Drawing.Size(206, 22)
        Me.TbrBtnFilterOff.Text = "Απενεργοποίηση φίλτρου"
        Me.TbrBtnFilterOff.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(337, 210)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(107, 24)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Κλείσιμο"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TbrBtnDublicates
        '
        Me.TbrBtnDublicates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbrBtnDublicates.Image = CType(resources.GetObject("TbrBtnDublicates.Image"), System.Drawing.Image)
        Me.TbrBtnDublicates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbrBtnDublicates.Name = "TbrBtnDublicates"
        Me.TbrBtnDublicates.Size = New System.Drawing.Size(23, 22)
        Me.TbrBtnDublicates.Text = "Εύρεση διπλών επωνύμων"
        '
        'frmKarteles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(452, 242)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TbrOther)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DatMaqhtes)
        Me.MaximizeBox = False
        Me.Name = "frmKarteles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DataNavigator Test - Άποψη καρτελών  (Cursor Processing)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TbrOther.ResumeLayout(False)
        Me.TbrOther.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DatMaqhtes As DataNavigator.DataNavigator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtHmeromEisagogis As System.Windows.Forms.TextBox
    Friend WithEvents txtEtosGen As System.Windows.Forms.TextBox
    Friend WithEvents txtOnoma As System.Windows.Forms.TextBox
    Friend WithEvents txtEpwnymo As System.Windows.Forms.TextBox
    Friend WithEvents cboTaxeis As System.Windows.Forms.ComboBox
    Friend WithEvents chkDiekopse As System.Windows.Forms.CheckBox
    Friend WithEvents TbrOther As System.Windows.Forms.ToolStrip
    Friend WithEvents TbrBtnFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents TbrBtnSort As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TbrBtnSortASC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbrBtnSortDESC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatTaxeis As DataNavigator.DataNavigator
    Friend WithEvents TbrBtnFilter As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TbrBtnSetFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbrBtnFilterOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents TbrBtnDublicates As System.Windows.Forms.ToolStripButton

End Class
