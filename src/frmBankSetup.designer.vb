Partial Class frmBankSetup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBankSetup))
        Me.panBanner = New System.Windows.Forms.Panel
        Me.picPanImage = New System.Windows.Forms.PictureBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.picInformation = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.panBBorder = New System.Windows.Forms.GroupBox
        Me.cboBanks = New System.Windows.Forms.ComboBox
        Me.panHRuler = New System.Windows.Forms.Panel
        Me.picHRuler = New System.Windows.Forms.PictureBox
        Me.panVRuler = New System.Windows.Forms.Panel
        Me.picVRuler = New System.Windows.Forms.PictureBox
        Me.panPrintPreview = New System.Windows.Forms.Panel
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.panBack = New System.Windows.Forms.Panel
        Me.lblDragBox = New System.Windows.Forms.Label
        Me.lblTemp = New System.Windows.Forms.Label
        Me.picCheque = New System.Windows.Forms.PictureBox
        Me.GBControl = New System.Windows.Forms.GroupBox
        Me.btnEditWizard = New System.Windows.Forms.Button
        Me.btnEditCancel = New System.Windows.Forms.Button
        Me.btnAddCancel = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkPrintMemo = New System.Windows.Forms.CheckBox
        Me.txtBranch = New System.Windows.Forms.TextBox
        Me.lblBranch = New System.Windows.Forms.Label
        Me.txtChequeNo = New System.Windows.Forms.TextBox
        Me.lblCurrChequeNo = New System.Windows.Forms.Label
        Me.txtAccNo = New System.Windows.Forms.TextBox
        Me.lblAccNo = New System.Windows.Forms.Label
        Me.cboDateType = New System.Windows.Forms.ComboBox
        Me.lblDateType = New System.Windows.Forms.Label
        Me.gbChequeSize = New System.Windows.Forms.GroupBox
        Me.txtChequeWidth = New System.Windows.Forms.NumericUpDown
        Me.txtChequeHeight = New System.Windows.Forms.NumericUpDown
        Me.lblMeasure2 = New System.Windows.Forms.Label
        Me.lblMeasure1 = New System.Windows.Forms.Label
        Me.lblChequeWidth = New System.Windows.Forms.Label
        Me.lblChequeHeight = New System.Windows.Forms.Label
        Me.txtBankCode = New System.Windows.Forms.TextBox
        Me.lblBankCode = New System.Windows.Forms.Label
        Me.txtBankName = New System.Windows.Forms.TextBox
        Me.lblBankName = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtFieldWidth = New System.Windows.Forms.NumericUpDown
        Me.LBFields = New System.Windows.Forms.ListBox
        Me.gbFont = New System.Windows.Forms.GroupBox
        Me.btnFontSettings = New System.Windows.Forms.Button
        Me.txtFontStyle = New System.Windows.Forms.TextBox
        Me.txtFontSize = New System.Windows.Forms.TextBox
        Me.txtFontName = New System.Windows.Forms.TextBox
        Me.lblFontStyle = New System.Windows.Forms.Label
        Me.lblFontSize = New System.Windows.Forms.Label
        Me.lblFontName = New System.Windows.Forms.Label
        Me.lblMeasure5 = New System.Windows.Forms.Label
        Me.gbFieldLocation = New System.Windows.Forms.GroupBox
        Me.txtFieldTop = New System.Windows.Forms.NumericUpDown
        Me.txtFieldLeft = New System.Windows.Forms.NumericUpDown
        Me.lblMeasure4 = New System.Windows.Forms.Label
        Me.lblMeasure3 = New System.Windows.Forms.Label
        Me.lblTop = New System.Windows.Forms.Label
        Me.lblLeft = New System.Windows.Forms.Label
        Me.lblWidth = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.cboPaperSource = New System.Windows.Forms.ComboBox
        Me.lblPaperSource = New System.Windows.Forms.Label
        Me.gbPrintSecurity = New System.Windows.Forms.GroupBox
        Me.lblSecStyle = New System.Windows.Forms.Label
        Me.lblSecWord = New System.Windows.Forms.Label
        Me.cboSecureStyle = New System.Windows.Forms.ComboBox
        Me.lblSecRecipient = New System.Windows.Forms.Label
        Me.lblSecAmount = New System.Windows.Forms.Label
        Me.txtSecureChar = New System.Windows.Forms.TextBox
        Me.picSecCheque = New System.Windows.Forms.PictureBox
        Me.gbChequeLocation = New System.Windows.Forms.GroupBox
        Me.lblOrientation = New System.Windows.Forms.Label
        Me.lblOrientationTitle = New System.Windows.Forms.Label
        Me.btnChangeChequeLocation = New System.Windows.Forms.Button
        Me.panPreview = New System.Windows.Forms.Panel
        Me.picPaper = New System.Windows.Forms.Panel
        Me.lblCheque = New System.Windows.Forms.Label
        Me.btnPrintRuler = New System.Windows.Forms.Button
        Me.btnPrintSample = New System.Windows.Forms.Button
        Me.cboPrinterName = New System.Windows.Forms.ComboBox
        Me.lblPrinterName = New System.Windows.Forms.Label
        Me.cboLanguage = New System.Windows.Forms.ComboBox
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.gbFileExportNImport = New System.Windows.Forms.GroupBox
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.gbGridLine = New System.Windows.Forms.GroupBox
        Me.chkDrawGrid = New System.Windows.Forms.CheckBox
        Me.gbMeasurement = New System.Windows.Forms.GroupBox
        Me.radioInches = New System.Windows.Forms.RadioButton
        Me.radioCM = New System.Windows.Forms.RadioButton
        Me.gbChequeImage = New System.Windows.Forms.GroupBox
        Me.chkShowChequeImage = New System.Windows.Forms.CheckBox
        Me.btnDeleteImage = New System.Windows.Forms.Button
        Me.btnChangeImage = New System.Windows.Forms.Button
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.PrintSample = New System.Drawing.Printing.PrintDocument
        Me.PrintRuler = New System.Drawing.Printing.PrintDocument
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.panBanner.SuspendLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panHRuler.SuspendLayout()
        CType(Me.picHRuler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panVRuler.SuspendLayout()
        CType(Me.picVRuler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panPrintPreview.SuspendLayout()
        Me.panBack.SuspendLayout()
        CType(Me.picCheque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBControl.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gbChequeSize.SuspendLayout()
        CType(Me.txtChequeWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtChequeHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.txtFieldWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFont.SuspendLayout()
        Me.gbFieldLocation.SuspendLayout()
        CType(Me.txtFieldTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFieldLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.gbPrintSecurity.SuspendLayout()
        CType(Me.picSecCheque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbChequeLocation.SuspendLayout()
        Me.panPreview.SuspendLayout()
        Me.picPaper.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.gbFileExportNImport.SuspendLayout()
        Me.gbGridLine.SuspendLayout()
        Me.gbMeasurement.SuspendLayout()
        Me.gbChequeImage.SuspendLayout()
        Me.SuspendLayout()
        '
        'panBanner
        '
        Me.panBanner.BackColor = System.Drawing.Color.White
        Me.panBanner.Controls.Add(Me.picPanImage)
        Me.panBanner.Controls.Add(Me.lblDescription)
        Me.panBanner.Controls.Add(Me.picInformation)
        Me.panBanner.Controls.Add(Me.lblTitle)
        Me.panBanner.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBanner.Location = New System.Drawing.Point(0, 0)
        Me.panBanner.Name = "panBanner"
        Me.panBanner.Size = New System.Drawing.Size(792, 66)
        Me.panBanner.TabIndex = 2
        '
        'picPanImage
        '
        Me.picPanImage.Image = CType(resources.GetObject("picPanImage.Image"), System.Drawing.Image)
        Me.picPanImage.Location = New System.Drawing.Point(732, 11)
        Me.picPanImage.Name = "picPanImage"
        Me.picPanImage.Size = New System.Drawing.Size(48, 48)
        Me.picPanImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPanImage.TabIndex = 8
        Me.picPanImage.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(49, 36)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(227, 13)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Setup for Bank's details and cheque alignment"
        '
        'picInformation
        '
        Me.picInformation.Image = CType(resources.GetObject("picInformation.Image"), System.Drawing.Image)
        Me.picInformation.Location = New System.Drawing.Point(25, 35)
        Me.picInformation.Name = "picInformation"
        Me.picInformation.Size = New System.Drawing.Size(16, 16)
        Me.picInformation.TabIndex = 1
        Me.picInformation.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(11, 11)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(71, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Bank Setup"
        '
        'panBBorder
        '
        Me.panBBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBBorder.Location = New System.Drawing.Point(0, 66)
        Me.panBBorder.Name = "panBBorder"
        Me.panBBorder.Size = New System.Drawing.Size(792, 2)
        Me.panBBorder.TabIndex = 3
        Me.panBBorder.TabStop = False
        '
        'cboBanks
        '
        Me.cboBanks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBanks.FormattingEnabled = True
        Me.cboBanks.Location = New System.Drawing.Point(12, 74)
        Me.cboBanks.Name = "cboBanks"
        Me.cboBanks.Size = New System.Drawing.Size(382, 21)
        Me.cboBanks.TabIndex = 4
        '
        'panHRuler
        '
        Me.panHRuler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panHRuler.Controls.Add(Me.picHRuler)
        Me.panHRuler.Location = New System.Drawing.Point(26, 0)
        Me.panHRuler.Name = "panHRuler"
        Me.panHRuler.Size = New System.Drawing.Size(625, 25)
        Me.panHRuler.TabIndex = 5
        '
        'picHRuler
        '
        Me.picHRuler.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picHRuler.Location = New System.Drawing.Point(0, 0)
        Me.picHRuler.Name = "picHRuler"
        Me.picHRuler.Size = New System.Drawing.Size(625, 25)
        Me.picHRuler.TabIndex = 0
        Me.picHRuler.TabStop = False
        '
        'panVRuler
        '
        Me.panVRuler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panVRuler.Controls.Add(Me.picVRuler)
        Me.panVRuler.Location = New System.Drawing.Point(0, 25)
        Me.panVRuler.Name = "panVRuler"
        Me.panVRuler.Size = New System.Drawing.Size(27, 257)
        Me.panVRuler.TabIndex = 6
        '
        'picVRuler
        '
        Me.picVRuler.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picVRuler.Location = New System.Drawing.Point(0, 0)
        Me.picVRuler.Name = "picVRuler"
        Me.picVRuler.Size = New System.Drawing.Size(25, 257)
        Me.picVRuler.TabIndex = 0
        Me.picVRuler.TabStop = False
        '
        'panPrintPreview
        '
        Me.panPrintPreview.BackColor = System.Drawing.SystemColors.Control
        Me.panPrintPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPrintPreview.Controls.Add(Me.VScrollBar1)
        Me.panPrintPreview.Controls.Add(Me.HScrollBar1)
        Me.panPrintPreview.Controls.Add(Me.panBack)
        Me.panPrintPreview.Controls.Add(Me.panVRuler)
        Me.panPrintPreview.Controls.Add(Me.panHRuler)
        Me.panPrintPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panPrintPreview.Location = New System.Drawing.Point(12, 101)
        Me.panPrintPreview.Name = "panPrintPreview"
        Me.panPrintPreview.Size = New System.Drawing.Size(670, 300)
        Me.panPrintPreview.TabIndex = 7
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 20
        Me.VScrollBar1.Location = New System.Drawing.Point(650, 25)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 257)
        Me.VScrollBar1.TabIndex = 8
        Me.VScrollBar1.Value = 80
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(26, 281)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(625, 17)
        Me.HScrollBar1.TabIndex = 7
        '
        'panBack
        '
        Me.panBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panBack.Controls.Add(Me.lblDragBox)
        Me.panBack.Controls.Add(Me.lblTemp)
        Me.panBack.Controls.Add(Me.picCheque)
        Me.panBack.Location = New System.Drawing.Point(26, 25)
        Me.panBack.Name = "panBack"
        Me.panBack.Size = New System.Drawing.Size(625, 257)
        Me.panBack.TabIndex = 6
        '
        'lblDragBox
        '
        Me.lblDragBox.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblDragBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDragBox.ForeColor = System.Drawing.Color.Gray
        Me.lblDragBox.Location = New System.Drawing.Point(246, 50)
        Me.lblDragBox.Name = "lblDragBox"
        Me.lblDragBox.Size = New System.Drawing.Size(39, 13)
        Me.lblDragBox.TabIndex = 3
        Me.lblDragBox.Tag = ""
        Me.lblDragBox.Visible = False
        '
        'lblTemp
        '
        Me.lblTemp.AutoSize = True
        Me.lblTemp.Location = New System.Drawing.Point(28, 21)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.Size = New System.Drawing.Size(38, 13)
        Me.lblTemp.TabIndex = 2
        Me.lblTemp.Text = "Label1"
        Me.lblTemp.Visible = False
        '
        'picCheque
        '
        Me.picCheque.BackColor = System.Drawing.Color.LemonChiffon
        Me.picCheque.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picCheque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCheque.Location = New System.Drawing.Point(0, 0)
        Me.picCheque.Name = "picCheque"
        Me.picCheque.Size = New System.Drawing.Size(620, 250)
        Me.picCheque.TabIndex = 1
        Me.picCheque.TabStop = False
        '
        'GBControl
        '
        Me.GBControl.Controls.Add(Me.btnEditWizard)
        Me.GBControl.Controls.Add(Me.btnEditCancel)
        Me.GBControl.Controls.Add(Me.btnAddCancel)
        Me.GBControl.Controls.Add(Me.btnDelete)
        Me.GBControl.Controls.Add(Me.cmdExit)
        Me.GBControl.Controls.Add(Me.btnSave)
        Me.GBControl.Controls.Add(Me.btnEdit)
        Me.GBControl.Controls.Add(Me.btnAdd)
        Me.GBControl.Location = New System.Drawing.Point(697, 93)
        Me.GBControl.Name = "GBControl"
        Me.GBControl.Size = New System.Drawing.Size(83, 412)
        Me.GBControl.TabIndex = 8
        Me.GBControl.TabStop = False
        Me.GBControl.Text = "Control"
        '
        'btnEditWizard
        '
        Me.btnEditWizard.Image = CType(resources.GetObject("btnEditWizard.Image"), System.Drawing.Image)
        Me.btnEditWizard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEditWizard.Location = New System.Drawing.Point(6, 150)
        Me.btnEditWizard.Name = "btnEditWizard"
        Me.btnEditWizard.Size = New System.Drawing.Size(71, 59)
        Me.btnEditWizard.TabIndex = 4
        Me.btnEditWizard.Text = "Edit &Wizard"
        Me.btnEditWizard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnEditWizard.UseVisualStyleBackColor = True
        '
        'btnEditCancel
        '
        Me.btnEditCancel.Image = CType(resources.GetObject("btnEditCancel.Image"), System.Drawing.Image)
        Me.btnEditCancel.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEditCancel.Location = New System.Drawing.Point(6, 85)
        Me.btnEditCancel.Name = "btnEditCancel"
        Me.btnEditCancel.Size = New System.Drawing.Size(71, 59)
        Me.btnEditCancel.TabIndex = 3
        Me.btnEditCancel.Text = "&Cancel"
        Me.btnEditCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnEditCancel.UseVisualStyleBackColor = True
        Me.btnEditCancel.Visible = False
        '
        'btnAddCancel
        '
        Me.btnAddCancel.Image = CType(resources.GetObject("btnAddCancel.Image"), System.Drawing.Image)
        Me.btnAddCancel.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddCancel.Location = New System.Drawing.Point(6, 20)
        Me.btnAddCancel.Name = "btnAddCancel"
        Me.btnAddCancel.Size = New System.Drawing.Size(71, 59)
        Me.btnAddCancel.TabIndex = 1
        Me.btnAddCancel.Text = "&Cancel"
        Me.btnAddCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAddCancel.UseVisualStyleBackColor = True
        Me.btnAddCancel.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelete.Location = New System.Drawing.Point(6, 280)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(71, 59)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExit.Location = New System.Drawing.Point(6, 345)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(71, 59)
        Me.cmdExit.TabIndex = 7
        Me.cmdExit.Text = "&Close"
        Me.cmdExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSave.Location = New System.Drawing.Point(6, 215)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(71, 59)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEdit.Location = New System.Drawing.Point(6, 85)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(71, 59)
        Me.btnEdit.TabIndex = 2
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAdd.Location = New System.Drawing.Point(6, 20)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(71, 59)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 407)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(670, 147)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkPrintMemo)
        Me.TabPage1.Controls.Add(Me.txtBranch)
        Me.TabPage1.Controls.Add(Me.lblBranch)
        Me.TabPage1.Controls.Add(Me.txtChequeNo)
        Me.TabPage1.Controls.Add(Me.lblCurrChequeNo)
        Me.TabPage1.Controls.Add(Me.txtAccNo)
        Me.TabPage1.Controls.Add(Me.lblAccNo)
        Me.TabPage1.Controls.Add(Me.cboDateType)
        Me.TabPage1.Controls.Add(Me.lblDateType)
        Me.TabPage1.Controls.Add(Me.gbChequeSize)
        Me.TabPage1.Controls.Add(Me.txtBankCode)
        Me.TabPage1.Controls.Add(Me.lblBankCode)
        Me.TabPage1.Controls.Add(Me.txtBankName)
        Me.TabPage1.Controls.Add(Me.lblBankName)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(662, 121)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Bank Details"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkPrintMemo
        '
        Me.chkPrintMemo.AutoSize = True
        Me.chkPrintMemo.Location = New System.Drawing.Point(272, 94)
        Me.chkPrintMemo.Name = "chkPrintMemo"
        Me.chkPrintMemo.Size = New System.Drawing.Size(181, 17)
        Me.chkPrintMemo.TabIndex = 15
        Me.chkPrintMemo.Text = "Print Company Name/Memo field"
        Me.chkPrintMemo.UseVisualStyleBackColor = True
        '
        'txtBranch
        '
        Me.txtBranch.Location = New System.Drawing.Point(78, 92)
        Me.txtBranch.MaxLength = 20
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(104, 21)
        Me.txtBranch.TabIndex = 14
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Location = New System.Drawing.Point(8, 95)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(44, 13)
        Me.lblBranch.TabIndex = 13
        Me.lblBranch.Text = "Branch:"
        '
        'txtChequeNo
        '
        Me.txtChequeNo.Location = New System.Drawing.Point(348, 64)
        Me.txtChequeNo.MaxLength = 50
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.Size = New System.Drawing.Size(104, 21)
        Me.txtChequeNo.TabIndex = 12
        '
        'lblCurrChequeNo
        '
        Me.lblCurrChequeNo.AutoSize = True
        Me.lblCurrChequeNo.Location = New System.Drawing.Point(243, 67)
        Me.lblCurrChequeNo.Name = "lblCurrChequeNo"
        Me.lblCurrChequeNo.Size = New System.Drawing.Size(99, 13)
        Me.lblCurrChequeNo.TabIndex = 11
        Me.lblCurrChequeNo.Text = "Current Cheque #:"
        '
        'txtAccNo
        '
        Me.txtAccNo.Location = New System.Drawing.Point(293, 38)
        Me.txtAccNo.MaxLength = 50
        Me.txtAccNo.Name = "txtAccNo"
        Me.txtAccNo.Size = New System.Drawing.Size(160, 21)
        Me.txtAccNo.TabIndex = 10
        '
        'lblAccNo
        '
        Me.lblAccNo.AutoSize = True
        Me.lblAccNo.Location = New System.Drawing.Point(197, 41)
        Me.lblAccNo.Name = "lblAccNo"
        Me.lblAccNo.Size = New System.Drawing.Size(90, 13)
        Me.lblAccNo.TabIndex = 9
        Me.lblAccNo.Text = "Account Number:"
        '
        'cboDateType
        '
        Me.cboDateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateType.FormattingEnabled = True
        Me.cboDateType.Location = New System.Drawing.Point(76, 64)
        Me.cboDateType.Name = "cboDateType"
        Me.cboDateType.Size = New System.Drawing.Size(158, 21)
        Me.cboDateType.TabIndex = 8
        '
        'lblDateType
        '
        Me.lblDateType.AutoSize = True
        Me.lblDateType.Location = New System.Drawing.Point(6, 67)
        Me.lblDateType.Name = "lblDateType"
        Me.lblDateType.Size = New System.Drawing.Size(61, 13)
        Me.lblDateType.TabIndex = 7
        Me.lblDateType.Text = "Date Type:"
        '
        'gbChequeSize
        '
        Me.gbChequeSize.Controls.Add(Me.txtChequeWidth)
        Me.gbChequeSize.Controls.Add(Me.txtChequeHeight)
        Me.gbChequeSize.Controls.Add(Me.lblMeasure2)
        Me.gbChequeSize.Controls.Add(Me.lblMeasure1)
        Me.gbChequeSize.Controls.Add(Me.lblChequeWidth)
        Me.gbChequeSize.Controls.Add(Me.lblChequeHeight)
        Me.gbChequeSize.Location = New System.Drawing.Point(459, 4)
        Me.gbChequeSize.Name = "gbChequeSize"
        Me.gbChequeSize.Size = New System.Drawing.Size(194, 81)
        Me.gbChequeSize.TabIndex = 6
        Me.gbChequeSize.TabStop = False
        Me.gbChequeSize.Text = "Cheque Size"
        '
        'txtChequeWidth
        '
        Me.txtChequeWidth.DecimalPlaces = 2
        Me.txtChequeWidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.txtChequeWidth.Location = New System.Drawing.Point(54, 49)
        Me.txtChequeWidth.Name = "txtChequeWidth"
        Me.txtChequeWidth.Size = New System.Drawing.Size(90, 21)
        Me.txtChequeWidth.TabIndex = 11
        '
        'txtChequeHeight
        '
        Me.txtChequeHeight.DecimalPlaces = 2
        Me.txtChequeHeight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.txtChequeHeight.Location = New System.Drawing.Point(54, 22)
        Me.txtChequeHeight.Name = "txtChequeHeight"
        Me.txtChequeHeight.Size = New System.Drawing.Size(90, 21)
        Me.txtChequeHeight.TabIndex = 10
        '
        'lblMeasure2
        '
        Me.lblMeasure2.AutoSize = True
        Me.lblMeasure2.Location = New System.Drawing.Point(150, 51)
        Me.lblMeasure2.Name = "lblMeasure2"
        Me.lblMeasure2.Size = New System.Drawing.Size(39, 13)
        Me.lblMeasure2.TabIndex = 9
        Me.lblMeasure2.Text = "Inches"
        '
        'lblMeasure1
        '
        Me.lblMeasure1.AutoSize = True
        Me.lblMeasure1.Location = New System.Drawing.Point(150, 24)
        Me.lblMeasure1.Name = "lblMeasure1"
        Me.lblMeasure1.Size = New System.Drawing.Size(39, 13)
        Me.lblMeasure1.TabIndex = 8
        Me.lblMeasure1.Text = "Inches"
        '
        'lblChequeWidth
        '
        Me.lblChequeWidth.AutoSize = True
        Me.lblChequeWidth.Location = New System.Drawing.Point(6, 51)
        Me.lblChequeWidth.Name = "lblChequeWidth"
        Me.lblChequeWidth.Size = New System.Drawing.Size(39, 13)
        Me.lblChequeWidth.TabIndex = 6
        Me.lblChequeWidth.Text = "Width:"
        '
        'lblChequeHeight
        '
        Me.lblChequeHeight.AutoSize = True
        Me.lblChequeHeight.Location = New System.Drawing.Point(6, 24)
        Me.lblChequeHeight.Name = "lblChequeHeight"
        Me.lblChequeHeight.Size = New System.Drawing.Size(42, 13)
        Me.lblChequeHeight.TabIndex = 4
        Me.lblChequeHeight.Text = "Height:"
        '
        'txtBankCode
        '
        Me.txtBankCode.Location = New System.Drawing.Point(76, 38)
        Me.txtBankCode.MaxLength = 20
        Me.txtBankCode.Name = "txtBankCode"
        Me.txtBankCode.Size = New System.Drawing.Size(104, 21)
        Me.txtBankCode.TabIndex = 3
        '
        'lblBankCode
        '
        Me.lblBankCode.AutoSize = True
        Me.lblBankCode.Location = New System.Drawing.Point(6, 41)
        Me.lblBankCode.Name = "lblBankCode"
        Me.lblBankCode.Size = New System.Drawing.Size(62, 13)
        Me.lblBankCode.TabIndex = 2
        Me.lblBankCode.Text = "Bank Code:"
        '
        'txtBankName
        '
        Me.txtBankName.Location = New System.Drawing.Point(76, 10)
        Me.txtBankName.MaxLength = 255
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(377, 21)
        Me.txtBankName.TabIndex = 1
        '
        'lblBankName
        '
        Me.lblBankName.AutoSize = True
        Me.lblBankName.Location = New System.Drawing.Point(6, 13)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(64, 13)
        Me.lblBankName.TabIndex = 0
        Me.lblBankName.Text = "Bank Name:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtFieldWidth)
        Me.TabPage2.Controls.Add(Me.LBFields)
        Me.TabPage2.Controls.Add(Me.gbFont)
        Me.TabPage2.Controls.Add(Me.lblMeasure5)
        Me.TabPage2.Controls.Add(Me.gbFieldLocation)
        Me.TabPage2.Controls.Add(Me.lblWidth)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(662, 121)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Fields Setting"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtFieldWidth
        '
        Me.txtFieldWidth.DecimalPlaces = 2
        Me.txtFieldWidth.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.txtFieldWidth.Location = New System.Drawing.Point(90, 86)
        Me.txtFieldWidth.Name = "txtFieldWidth"
        Me.txtFieldWidth.Size = New System.Drawing.Size(90, 21)
        Me.txtFieldWidth.TabIndex = 9
        '
        'LBFields
        '
        Me.LBFields.FormattingEnabled = True
        Me.LBFields.Location = New System.Drawing.Point(517, 6)
        Me.LBFields.Name = "LBFields"
        Me.LBFields.Size = New System.Drawing.Size(139, 108)
        Me.LBFields.TabIndex = 8
        '
        'gbFont
        '
        Me.gbFont.Controls.Add(Me.btnFontSettings)
        Me.gbFont.Controls.Add(Me.txtFontStyle)
        Me.gbFont.Controls.Add(Me.txtFontSize)
        Me.gbFont.Controls.Add(Me.txtFontName)
        Me.gbFont.Controls.Add(Me.lblFontStyle)
        Me.gbFont.Controls.Add(Me.lblFontSize)
        Me.gbFont.Controls.Add(Me.lblFontName)
        Me.gbFont.Location = New System.Drawing.Point(251, 5)
        Me.gbFont.Name = "gbFont"
        Me.gbFont.Size = New System.Drawing.Size(260, 110)
        Me.gbFont.TabIndex = 7
        Me.gbFont.TabStop = False
        Me.gbFont.Text = "Font"
        '
        'btnFontSettings
        '
        Me.btnFontSettings.Location = New System.Drawing.Point(174, 83)
        Me.btnFontSettings.Name = "btnFontSettings"
        Me.btnFontSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnFontSettings.TabIndex = 9
        Me.btnFontSettings.Text = "Change..."
        Me.btnFontSettings.UseVisualStyleBackColor = True
        '
        'txtFontStyle
        '
        Me.txtFontStyle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFontStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFontStyle.Location = New System.Drawing.Point(53, 63)
        Me.txtFontStyle.Name = "txtFontStyle"
        Me.txtFontStyle.Size = New System.Drawing.Size(196, 14)
        Me.txtFontStyle.TabIndex = 8
        '
        'txtFontSize
        '
        Me.txtFontSize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFontSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFontSize.Location = New System.Drawing.Point(53, 40)
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Size = New System.Drawing.Size(196, 14)
        Me.txtFontSize.TabIndex = 7
        '
        'txtFontName
        '
        Me.txtFontName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFontName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFontName.Location = New System.Drawing.Point(53, 17)
        Me.txtFontName.Name = "txtFontName"
        Me.txtFontName.Size = New System.Drawing.Size(196, 14)
        Me.txtFontName.TabIndex = 6
        '
        'lblFontStyle
        '
        Me.lblFontStyle.AutoSize = True
        Me.lblFontStyle.Location = New System.Drawing.Point(12, 63)
        Me.lblFontStyle.Name = "lblFontStyle"
        Me.lblFontStyle.Size = New System.Drawing.Size(35, 13)
        Me.lblFontStyle.TabIndex = 2
        Me.lblFontStyle.Text = "Style:"
        '
        'lblFontSize
        '
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.Location = New System.Drawing.Point(14, 40)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(30, 13)
        Me.lblFontSize.TabIndex = 1
        Me.lblFontSize.Text = "Size:"
        '
        'lblFontName
        '
        Me.lblFontName.AutoSize = True
        Me.lblFontName.Location = New System.Drawing.Point(14, 17)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(33, 13)
        Me.lblFontName.TabIndex = 0
        Me.lblFontName.Text = "Font:"
        '
        'lblMeasure5
        '
        Me.lblMeasure5.AutoSize = True
        Me.lblMeasure5.Location = New System.Drawing.Point(187, 88)
        Me.lblMeasure5.Name = "lblMeasure5"
        Me.lblMeasure5.Size = New System.Drawing.Size(39, 13)
        Me.lblMeasure5.TabIndex = 6
        Me.lblMeasure5.Text = "Inches"
        '
        'gbFieldLocation
        '
        Me.gbFieldLocation.Controls.Add(Me.txtFieldTop)
        Me.gbFieldLocation.Controls.Add(Me.txtFieldLeft)
        Me.gbFieldLocation.Controls.Add(Me.lblMeasure4)
        Me.gbFieldLocation.Controls.Add(Me.lblMeasure3)
        Me.gbFieldLocation.Controls.Add(Me.lblTop)
        Me.gbFieldLocation.Controls.Add(Me.lblLeft)
        Me.gbFieldLocation.Location = New System.Drawing.Point(10, 5)
        Me.gbFieldLocation.Name = "gbFieldLocation"
        Me.gbFieldLocation.Size = New System.Drawing.Size(229, 71)
        Me.gbFieldLocation.TabIndex = 6
        Me.gbFieldLocation.TabStop = False
        Me.gbFieldLocation.Text = "Field Location"
        '
        'txtFieldTop
        '
        Me.txtFieldTop.DecimalPlaces = 2
        Me.txtFieldTop.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.txtFieldTop.Location = New System.Drawing.Point(80, 43)
        Me.txtFieldTop.Name = "txtFieldTop"
        Me.txtFieldTop.Size = New System.Drawing.Size(90, 21)
        Me.txtFieldTop.TabIndex = 7
        '
        'txtFieldLeft
        '
        Me.txtFieldLeft.DecimalPlaces = 2
        Me.txtFieldLeft.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.txtFieldLeft.Location = New System.Drawing.Point(81, 15)
        Me.txtFieldLeft.Name = "txtFieldLeft"
        Me.txtFieldLeft.Size = New System.Drawing.Size(90, 21)
        Me.txtFieldLeft.TabIndex = 6
        '
        'lblMeasure4
        '
        Me.lblMeasure4.AutoSize = True
        Me.lblMeasure4.Location = New System.Drawing.Point(177, 45)
        Me.lblMeasure4.Name = "lblMeasure4"
        Me.lblMeasure4.Size = New System.Drawing.Size(39, 13)
        Me.lblMeasure4.TabIndex = 5
        Me.lblMeasure4.Text = "Inches"
        '
        'lblMeasure3
        '
        Me.lblMeasure3.AutoSize = True
        Me.lblMeasure3.Location = New System.Drawing.Point(177, 17)
        Me.lblMeasure3.Name = "lblMeasure3"
        Me.lblMeasure3.Size = New System.Drawing.Size(39, 13)
        Me.lblMeasure3.TabIndex = 4
        Me.lblMeasure3.Text = "Inches"
        '
        'lblTop
        '
        Me.lblTop.AutoSize = True
        Me.lblTop.Location = New System.Drawing.Point(6, 45)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.Size = New System.Drawing.Size(68, 13)
        Me.lblTop.TabIndex = 2
        Me.lblTop.Text = "Top (Y axis):"
        '
        'lblLeft
        '
        Me.lblLeft.AutoSize = True
        Me.lblLeft.Location = New System.Drawing.Point(6, 17)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(69, 13)
        Me.lblLeft.TabIndex = 0
        Me.lblLeft.Text = "Left (X axis):"
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Location = New System.Drawing.Point(16, 88)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(64, 13)
        Me.lblWidth.TabIndex = 4
        Me.lblWidth.Text = "Field Width:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.cboPaperSource)
        Me.TabPage3.Controls.Add(Me.lblPaperSource)
        Me.TabPage3.Controls.Add(Me.gbPrintSecurity)
        Me.TabPage3.Controls.Add(Me.gbChequeLocation)
        Me.TabPage3.Controls.Add(Me.btnPrintRuler)
        Me.TabPage3.Controls.Add(Me.btnPrintSample)
        Me.TabPage3.Controls.Add(Me.cboPrinterName)
        Me.TabPage3.Controls.Add(Me.lblPrinterName)
        Me.TabPage3.Controls.Add(Me.cboLanguage)
        Me.TabPage3.Controls.Add(Me.lblLanguage)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(662, 121)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Print Settings"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'cboPaperSource
        '
        Me.cboPaperSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaperSource.FormattingEnabled = True
        Me.cboPaperSource.Location = New System.Drawing.Point(85, 63)
        Me.cboPaperSource.Name = "cboPaperSource"
        Me.cboPaperSource.Size = New System.Drawing.Size(175, 21)
        Me.cboPaperSource.TabIndex = 11
        '
        'lblPaperSource
        '
        Me.lblPaperSource.AutoSize = True
        Me.lblPaperSource.Location = New System.Drawing.Point(6, 66)
        Me.lblPaperSource.Name = "lblPaperSource"
        Me.lblPaperSource.Size = New System.Drawing.Size(75, 13)
        Me.lblPaperSource.TabIndex = 10
        Me.lblPaperSource.Text = "Paper Source:"
        '
        'gbPrintSecurity
        '
        Me.gbPrintSecurity.Controls.Add(Me.lblSecStyle)
        Me.gbPrintSecurity.Controls.Add(Me.lblSecWord)
        Me.gbPrintSecurity.Controls.Add(Me.cboSecureStyle)
        Me.gbPrintSecurity.Controls.Add(Me.lblSecRecipient)
        Me.gbPrintSecurity.Controls.Add(Me.lblSecAmount)
        Me.gbPrintSecurity.Controls.Add(Me.txtSecureChar)
        Me.gbPrintSecurity.Controls.Add(Me.picSecCheque)
        Me.gbPrintSecurity.Location = New System.Drawing.Point(456, 3)
        Me.gbPrintSecurity.Name = "gbPrintSecurity"
        Me.gbPrintSecurity.Size = New System.Drawing.Size(200, 112)
        Me.gbPrintSecurity.TabIndex = 7
        Me.gbPrintSecurity.TabStop = False
        Me.gbPrintSecurity.Text = "Security"
        '
        'lblSecStyle
        '
        Me.lblSecStyle.AutoSize = True
        Me.lblSecStyle.Location = New System.Drawing.Point(6, 17)
        Me.lblSecStyle.Name = "lblSecStyle"
        Me.lblSecStyle.Size = New System.Drawing.Size(35, 13)
        Me.lblSecStyle.TabIndex = 7
        Me.lblSecStyle.Text = "Style:"
        '
        'lblSecWord
        '
        Me.lblSecWord.AutoSize = True
        Me.lblSecWord.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSecWord.Location = New System.Drawing.Point(21, 84)
        Me.lblSecWord.Name = "lblSecWord"
        Me.lblSecWord.Size = New System.Drawing.Size(52, 13)
        Me.lblSecWord.TabIndex = 6
        Me.lblSecWord.Text = "One Only"
        '
        'cboSecureStyle
        '
        Me.cboSecureStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSecureStyle.FormattingEnabled = True
        Me.cboSecureStyle.Location = New System.Drawing.Point(41, 14)
        Me.cboSecureStyle.Name = "cboSecureStyle"
        Me.cboSecureStyle.Size = New System.Drawing.Size(121, 21)
        Me.cboSecureStyle.TabIndex = 2
        '
        'lblSecRecipient
        '
        Me.lblSecRecipient.AutoSize = True
        Me.lblSecRecipient.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSecRecipient.Location = New System.Drawing.Point(21, 57)
        Me.lblSecRecipient.Name = "lblSecRecipient"
        Me.lblSecRecipient.Size = New System.Drawing.Size(51, 13)
        Me.lblSecRecipient.TabIndex = 3
        Me.lblSecRecipient.Text = "Recipient"
        '
        'lblSecAmount
        '
        Me.lblSecAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSecAmount.Location = New System.Drawing.Point(113, 69)
        Me.lblSecAmount.Name = "lblSecAmount"
        Me.lblSecAmount.Size = New System.Drawing.Size(65, 13)
        Me.lblSecAmount.TabIndex = 4
        Me.lblSecAmount.Text = "1.00"
        '
        'txtSecureChar
        '
        Me.txtSecureChar.Location = New System.Drawing.Point(168, 14)
        Me.txtSecureChar.MaxLength = 1
        Me.txtSecureChar.Name = "txtSecureChar"
        Me.txtSecureChar.Size = New System.Drawing.Size(24, 21)
        Me.txtSecureChar.TabIndex = 1
        '
        'picSecCheque
        '
        Me.picSecCheque.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picSecCheque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSecCheque.Location = New System.Drawing.Point(14, 45)
        Me.picSecCheque.Name = "picSecCheque"
        Me.picSecCheque.Size = New System.Drawing.Size(172, 58)
        Me.picSecCheque.TabIndex = 5
        Me.picSecCheque.TabStop = False
        '
        'gbChequeLocation
        '
        Me.gbChequeLocation.Controls.Add(Me.lblOrientation)
        Me.gbChequeLocation.Controls.Add(Me.lblOrientationTitle)
        Me.gbChequeLocation.Controls.Add(Me.btnChangeChequeLocation)
        Me.gbChequeLocation.Controls.Add(Me.panPreview)
        Me.gbChequeLocation.Location = New System.Drawing.Point(266, 3)
        Me.gbChequeLocation.Name = "gbChequeLocation"
        Me.gbChequeLocation.Size = New System.Drawing.Size(184, 112)
        Me.gbChequeLocation.TabIndex = 6
        Me.gbChequeLocation.TabStop = False
        Me.gbChequeLocation.Text = "Cheque Location"
        '
        'lblOrientation
        '
        Me.lblOrientation.AutoSize = True
        Me.lblOrientation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrientation.Location = New System.Drawing.Point(98, 38)
        Me.lblOrientation.Name = "lblOrientation"
        Me.lblOrientation.Size = New System.Drawing.Size(51, 13)
        Me.lblOrientation.TabIndex = 14
        Me.lblOrientation.Text = "Portrait"
        '
        'lblOrientationTitle
        '
        Me.lblOrientationTitle.AutoSize = True
        Me.lblOrientationTitle.Location = New System.Drawing.Point(98, 20)
        Me.lblOrientationTitle.Name = "lblOrientationTitle"
        Me.lblOrientationTitle.Size = New System.Drawing.Size(65, 13)
        Me.lblOrientationTitle.TabIndex = 13
        Me.lblOrientationTitle.Text = "Orientation:"
        '
        'btnChangeChequeLocation
        '
        Me.btnChangeChequeLocation.Location = New System.Drawing.Point(101, 83)
        Me.btnChangeChequeLocation.Name = "btnChangeChequeLocation"
        Me.btnChangeChequeLocation.Size = New System.Drawing.Size(75, 23)
        Me.btnChangeChequeLocation.TabIndex = 12
        Me.btnChangeChequeLocation.Text = "Change..."
        Me.btnChangeChequeLocation.UseVisualStyleBackColor = True
        '
        'panPreview
        '
        Me.panPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panPreview.Controls.Add(Me.picPaper)
        Me.panPreview.Location = New System.Drawing.Point(6, 19)
        Me.panPreview.Name = "panPreview"
        Me.panPreview.Size = New System.Drawing.Size(87, 87)
        Me.panPreview.TabIndex = 11
        '
        'picPaper
        '
        Me.picPaper.BackColor = System.Drawing.Color.White
        Me.picPaper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPaper.Controls.Add(Me.lblCheque)
        Me.picPaper.Location = New System.Drawing.Point(12, 5)
        Me.picPaper.Name = "picPaper"
        Me.picPaper.Size = New System.Drawing.Size(54, 74)
        Me.picPaper.TabIndex = 2
        '
        'lblCheque
        '
        Me.lblCheque.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCheque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCheque.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheque.Location = New System.Drawing.Point(1, 10)
        Me.lblCheque.Name = "lblCheque"
        Me.lblCheque.Size = New System.Drawing.Size(29, 18)
        Me.lblCheque.TabIndex = 1
        Me.lblCheque.Text = "A"
        Me.lblCheque.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPrintRuler
        '
        Me.btnPrintRuler.Location = New System.Drawing.Point(104, 90)
        Me.btnPrintRuler.Name = "btnPrintRuler"
        Me.btnPrintRuler.Size = New System.Drawing.Size(75, 23)
        Me.btnPrintRuler.TabIndex = 5
        Me.btnPrintRuler.Text = "Print Ruler"
        Me.btnPrintRuler.UseVisualStyleBackColor = True
        '
        'btnPrintSample
        '
        Me.btnPrintSample.Location = New System.Drawing.Point(185, 90)
        Me.btnPrintSample.Name = "btnPrintSample"
        Me.btnPrintSample.Size = New System.Drawing.Size(75, 23)
        Me.btnPrintSample.TabIndex = 4
        Me.btnPrintSample.Text = "Print Sample"
        Me.btnPrintSample.UseVisualStyleBackColor = True
        '
        'cboPrinterName
        '
        Me.cboPrinterName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinterName.FormattingEnabled = True
        Me.cboPrinterName.Location = New System.Drawing.Point(85, 36)
        Me.cboPrinterName.Name = "cboPrinterName"
        Me.cboPrinterName.Size = New System.Drawing.Size(175, 21)
        Me.cboPrinterName.TabIndex = 3
        '
        'lblPrinterName
        '
        Me.lblPrinterName.AutoSize = True
        Me.lblPrinterName.Location = New System.Drawing.Point(6, 39)
        Me.lblPrinterName.Name = "lblPrinterName"
        Me.lblPrinterName.Size = New System.Drawing.Size(73, 13)
        Me.lblPrinterName.TabIndex = 2
        Me.lblPrinterName.Text = "Printer Name:"
        '
        'cboLanguage
        '
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(70, 9)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.Size = New System.Drawing.Size(190, 21)
        Me.cboLanguage.TabIndex = 1
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.Location = New System.Drawing.Point(6, 12)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(58, 13)
        Me.lblLanguage.TabIndex = 0
        Me.lblLanguage.Text = "Language:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.gbFileExportNImport)
        Me.TabPage4.Controls.Add(Me.gbGridLine)
        Me.TabPage4.Controls.Add(Me.gbMeasurement)
        Me.TabPage4.Controls.Add(Me.gbChequeImage)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(662, 121)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Other Settings"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'gbFileExportNImport
        '
        Me.gbFileExportNImport.Controls.Add(Me.btnImport)
        Me.gbFileExportNImport.Controls.Add(Me.btnExport)
        Me.gbFileExportNImport.Location = New System.Drawing.Point(471, 6)
        Me.gbFileExportNImport.Name = "gbFileExportNImport"
        Me.gbFileExportNImport.Size = New System.Drawing.Size(156, 75)
        Me.gbFileExportNImport.TabIndex = 4
        Me.gbFileExportNImport.TabStop = False
        Me.gbFileExportNImport.Text = "Export and Import"
        '
        'btnImport
        '
        Me.btnImport.Image = CType(resources.GetObject("btnImport.Image"), System.Drawing.Image)
        Me.btnImport.Location = New System.Drawing.Point(6, 42)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(142, 23)
        Me.btnImport.TabIndex = 1
        Me.btnImport.Text = "Import from file"
        Me.btnImport.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Image = CType(resources.GetObject("btnExport.Image"), System.Drawing.Image)
        Me.btnExport.Location = New System.Drawing.Point(6, 16)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(142, 23)
        Me.btnExport.TabIndex = 0
        Me.btnExport.Text = "Export to file   "
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'gbGridLine
        '
        Me.gbGridLine.Controls.Add(Me.chkDrawGrid)
        Me.gbGridLine.Location = New System.Drawing.Point(189, 6)
        Me.gbGridLine.Name = "gbGridLine"
        Me.gbGridLine.Size = New System.Drawing.Size(131, 75)
        Me.gbGridLine.TabIndex = 3
        Me.gbGridLine.TabStop = False
        Me.gbGridLine.Text = "Grid Line"
        '
        'chkDrawGrid
        '
        Me.chkDrawGrid.AutoSize = True
        Me.chkDrawGrid.Location = New System.Drawing.Point(7, 20)
        Me.chkDrawGrid.Name = "chkDrawGrid"
        Me.chkDrawGrid.Size = New System.Drawing.Size(90, 17)
        Me.chkDrawGrid.TabIndex = 1
        Me.chkDrawGrid.Text = "Show Gridline"
        Me.chkDrawGrid.UseVisualStyleBackColor = True
        '
        'gbMeasurement
        '
        Me.gbMeasurement.Controls.Add(Me.radioInches)
        Me.gbMeasurement.Controls.Add(Me.radioCM)
        Me.gbMeasurement.Location = New System.Drawing.Point(326, 6)
        Me.gbMeasurement.Name = "gbMeasurement"
        Me.gbMeasurement.Size = New System.Drawing.Size(139, 75)
        Me.gbMeasurement.TabIndex = 2
        Me.gbMeasurement.TabStop = False
        Me.gbMeasurement.Text = "Mesurement Unit in"
        '
        'radioInches
        '
        Me.radioInches.AutoSize = True
        Me.radioInches.Location = New System.Drawing.Point(6, 42)
        Me.radioInches.Name = "radioInches"
        Me.radioInches.Size = New System.Drawing.Size(57, 17)
        Me.radioInches.TabIndex = 1
        Me.radioInches.TabStop = True
        Me.radioInches.Text = "Inches"
        Me.radioInches.UseVisualStyleBackColor = True
        '
        'radioCM
        '
        Me.radioCM.AutoSize = True
        Me.radioCM.Location = New System.Drawing.Point(6, 19)
        Me.radioCM.Name = "radioCM"
        Me.radioCM.Size = New System.Drawing.Size(109, 17)
        Me.radioCM.TabIndex = 0
        Me.radioCM.TabStop = True
        Me.radioCM.Text = "Centimeters (CM)"
        Me.radioCM.UseVisualStyleBackColor = True
        '
        'gbChequeImage
        '
        Me.gbChequeImage.Controls.Add(Me.chkShowChequeImage)
        Me.gbChequeImage.Controls.Add(Me.btnDeleteImage)
        Me.gbChequeImage.Controls.Add(Me.btnChangeImage)
        Me.gbChequeImage.Location = New System.Drawing.Point(9, 6)
        Me.gbChequeImage.Name = "gbChequeImage"
        Me.gbChequeImage.Size = New System.Drawing.Size(174, 75)
        Me.gbChequeImage.TabIndex = 0
        Me.gbChequeImage.TabStop = False
        Me.gbChequeImage.Text = "Cheque Image"
        '
        'chkShowChequeImage
        '
        Me.chkShowChequeImage.AutoSize = True
        Me.chkShowChequeImage.Location = New System.Drawing.Point(6, 49)
        Me.chkShowChequeImage.Name = "chkShowChequeImage"
        Me.chkShowChequeImage.Size = New System.Drawing.Size(125, 17)
        Me.chkShowChequeImage.TabIndex = 2
        Me.chkShowChequeImage.Text = "Show Cheque Image"
        Me.chkShowChequeImage.UseVisualStyleBackColor = True
        '
        'btnDeleteImage
        '
        Me.btnDeleteImage.Location = New System.Drawing.Point(87, 20)
        Me.btnDeleteImage.Name = "btnDeleteImage"
        Me.btnDeleteImage.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteImage.TabIndex = 1
        Me.btnDeleteImage.Text = "Delete"
        Me.btnDeleteImage.UseVisualStyleBackColor = True
        '
        'btnChangeImage
        '
        Me.btnChangeImage.Location = New System.Drawing.Point(6, 20)
        Me.btnChangeImage.Name = "btnChangeImage"
        Me.btnChangeImage.Size = New System.Drawing.Size(75, 23)
        Me.btnChangeImage.TabIndex = 0
        Me.btnChangeImage.Text = "Change..."
        Me.btnChangeImage.UseVisualStyleBackColor = True
        '
        'OpenFile
        '
        Me.OpenFile.FileName = "OpenFileDialog1"
        '
        'frmBankSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GBControl)
        Me.Controls.Add(Me.panPrintPreview)
        Me.Controls.Add(Me.cboBanks)
        Me.Controls.Add(Me.panBBorder)
        Me.Controls.Add(Me.panBanner)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBankSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ezyCheque: Bank Setup"
        Me.panBanner.ResumeLayout(False)
        Me.panBanner.PerformLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panHRuler.ResumeLayout(False)
        CType(Me.picHRuler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panVRuler.ResumeLayout(False)
        CType(Me.picVRuler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panPrintPreview.ResumeLayout(False)
        Me.panBack.ResumeLayout(False)
        Me.panBack.PerformLayout()
        CType(Me.picCheque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBControl.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.gbChequeSize.ResumeLayout(False)
        Me.gbChequeSize.PerformLayout()
        CType(Me.txtChequeWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtChequeHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.txtFieldWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFont.ResumeLayout(False)
        Me.gbFont.PerformLayout()
        Me.gbFieldLocation.ResumeLayout(False)
        Me.gbFieldLocation.PerformLayout()
        CType(Me.txtFieldTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFieldLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.gbPrintSecurity.ResumeLayout(False)
        Me.gbPrintSecurity.PerformLayout()
        CType(Me.picSecCheque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbChequeLocation.ResumeLayout(False)
        Me.gbChequeLocation.PerformLayout()
        Me.panPreview.ResumeLayout(False)
        Me.picPaper.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.gbFileExportNImport.ResumeLayout(False)
        Me.gbGridLine.ResumeLayout(False)
        Me.gbGridLine.PerformLayout()
        Me.gbMeasurement.ResumeLayout(False)
        Me.gbMeasurement.PerformLayout()
        Me.gbChequeImage.ResumeLayout(False)
        Me.gbChequeImage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
