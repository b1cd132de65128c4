Partial Class frmBankSetupWizard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBankSetupWizard))
        Me.panBanner = New System.Windows.Forms.Panel
        Me.picPanImage = New System.Windows.Forms.PictureBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.picInformation = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnFinish = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.panButton = New System.Windows.Forms.Panel
        Me.panBottom = New System.Windows.Forms.Panel
        Me.panMiddle = New System.Windows.Forms.Panel
        Me.pan4PrintLoc = New System.Windows.Forms.Panel
        Me.cbo4PaperSize = New System.Windows.Forms.ComboBox
        Me.lbl4PaperSize = New System.Windows.Forms.Label
        Me.btnPrintMockCheque = New System.Windows.Forms.Button
        Me.btnPrintSample = New System.Windows.Forms.Button
        Me.cboLocGuide = New System.Windows.Forms.ComboBox
        Me.lbl4Desc = New System.Windows.Forms.Label
        Me.gbChequeLocation = New System.Windows.Forms.GroupBox
        Me.lblMeasure3 = New System.Windows.Forms.Label
        Me.btn4Down = New System.Windows.Forms.Button
        Me.btn4Up = New System.Windows.Forms.Button
        Me.btn4Right = New System.Windows.Forms.Button
        Me.panPreview = New System.Windows.Forms.Panel
        Me.picPaper = New System.Windows.Forms.Panel
        Me.lblCheque = New System.Windows.Forms.Label
        Me.btn4Left = New System.Windows.Forms.Button
        Me.lblTop = New System.Windows.Forms.Label
        Me.txtTop = New System.Windows.Forms.NumericUpDown
        Me.lblLeft = New System.Windows.Forms.Label
        Me.txtLeft = New System.Windows.Forms.NumericUpDown
        Me.panNotes = New System.Windows.Forms.Panel
        Me.lblNotes = New System.Windows.Forms.Label
        Me.gbAlign = New System.Windows.Forms.GroupBox
        Me.btnBottomRight = New System.Windows.Forms.Button
        Me.btnBottomMiddle = New System.Windows.Forms.Button
        Me.btnBottomLeft = New System.Windows.Forms.Button
        Me.btnMiddleRight = New System.Windows.Forms.Button
        Me.btnMiddleLeft = New System.Windows.Forms.Button
        Me.btnTopRight = New System.Windows.Forms.Button
        Me.btnTopMiddle = New System.Windows.Forms.Button
        Me.btnTopLeft = New System.Windows.Forms.Button
        Me.gbOrientation = New System.Windows.Forms.GroupBox
        Me.radioLandscape = New System.Windows.Forms.RadioButton
        Me.radioPortrait = New System.Windows.Forms.RadioButton
        Me.picLandscape = New System.Windows.Forms.PictureBox
        Me.picPortrait = New System.Windows.Forms.PictureBox
        Me.lbl4Title = New System.Windows.Forms.Label
        Me.pan1IntroInfo = New System.Windows.Forms.Panel
        Me.lbl2Printer = New System.Windows.Forms.Label
        Me.cboPrinterName = New System.Windows.Forms.ComboBox
        Me.lblPrinterName = New System.Windows.Forms.Label
        Me.lbl1Title = New System.Windows.Forms.Label
        Me.gbBanksDetail = New System.Windows.Forms.GroupBox
        Me.chkPrintMemo = New System.Windows.Forms.CheckBox
        Me.txtBranch = New System.Windows.Forms.TextBox
        Me.lblBranch = New System.Windows.Forms.Label
        Me.txtChequeNo = New System.Windows.Forms.TextBox
        Me.lblCurrChequeNo = New System.Windows.Forms.Label
        Me.txtAccNo = New System.Windows.Forms.TextBox
        Me.lblAccNo = New System.Windows.Forms.Label
        Me.txtBankCode = New System.Windows.Forms.TextBox
        Me.lblBankCode = New System.Windows.Forms.Label
        Me.txtBankName = New System.Windows.Forms.TextBox
        Me.lblBankName = New System.Windows.Forms.Label
        Me.lblIntroDescription = New System.Windows.Forms.Label
        Me.pan3AdjustFields = New System.Windows.Forms.Panel
        Me.lbl3Step3 = New System.Windows.Forms.Label
        Me.lbl3Title = New System.Windows.Forms.Label
        Me.lbl3Method2 = New System.Windows.Forms.Label
        Me.gbFont = New System.Windows.Forms.GroupBox
        Me.btnFontSettings = New System.Windows.Forms.Button
        Me.gbPrint = New System.Windows.Forms.GroupBox
        Me.btnPrintRuler = New System.Windows.Forms.Button
        Me.btnPrintFieldsSample = New System.Windows.Forms.Button
        Me.lbl3Method1 = New System.Windows.Forms.Label
        Me.gbChequeImage = New System.Windows.Forms.GroupBox
        Me.chkShowChequeImage = New System.Windows.Forms.CheckBox
        Me.btnDeleteImage = New System.Windows.Forms.Button
        Me.btnChangeImage = New System.Windows.Forms.Button
        Me.gbGridLine = New System.Windows.Forms.GroupBox
        Me.chkDrawGrid = New System.Windows.Forms.CheckBox
        Me.panPrintPreview = New System.Windows.Forms.Panel
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.panBack = New System.Windows.Forms.Panel
        Me.lblDragBox = New System.Windows.Forms.Label
        Me.lblTemp = New System.Windows.Forms.Label
        Me.picCheque = New System.Windows.Forms.PictureBox
        Me.panVRuler = New System.Windows.Forms.Panel
        Me.picVRuler = New System.Windows.Forms.PictureBox
        Me.panHRuler = New System.Windows.Forms.Panel
        Me.picHRuler = New System.Windows.Forms.PictureBox
        Me.pan2Select = New System.Windows.Forms.Panel
        Me.radio2SelectTemplate = New System.Windows.Forms.RadioButton
        Me.gb2Manual = New System.Windows.Forms.GroupBox
        Me.gbMeasurement = New System.Windows.Forms.GroupBox
        Me.radioInches = New System.Windows.Forms.RadioButton
        Me.radioCM = New System.Windows.Forms.RadioButton
        Me.cboDateType = New System.Windows.Forms.ComboBox
        Me.lblDateType = New System.Windows.Forms.Label
        Me.gbChequeSize = New System.Windows.Forms.GroupBox
        Me.txtChequeWidth = New System.Windows.Forms.NumericUpDown
        Me.txtChequeHeight = New System.Windows.Forms.NumericUpDown
        Me.lblMeasure2 = New System.Windows.Forms.Label
        Me.lblMeasure1 = New System.Windows.Forms.Label
        Me.lblChequeWidth = New System.Windows.Forms.Label
        Me.lblChequeHeight = New System.Windows.Forms.Label
        Me.gb2Template = New System.Windows.Forms.GroupBox
        Me.lbl2TemplateFilePath = New System.Windows.Forms.Label
        Me.lbl2TemplateOr = New System.Windows.Forms.Label
        Me.btnImport = New System.Windows.Forms.Button
        Me.lbTemplateFile = New System.Windows.Forms.ListBox
        Me.radio2SelectManual = New System.Windows.Forms.RadioButton
        Me.lbl2Title = New System.Windows.Forms.Label
        Me.pan9Finish = New System.Windows.Forms.Panel
        Me.lbl9Description = New System.Windows.Forms.Label
        Me.lbl9Title = New System.Windows.Forms.Label
        Me.pan5OtherSettings = New System.Windows.Forms.Panel
        Me.lbl5Title = New System.Windows.Forms.Label
        Me.gbPrintSecurity = New System.Windows.Forms.GroupBox
        Me.lblSecStyle = New System.Windows.Forms.Label
        Me.lblSecWord = New System.Windows.Forms.Label
        Me.cboSecureStyle = New System.Windows.Forms.ComboBox
        Me.lblSecRecipient = New System.Windows.Forms.Label
        Me.lblSecAmount = New System.Windows.Forms.Label
        Me.txtSecureChar = New System.Windows.Forms.TextBox
        Me.picSecCheque = New System.Windows.Forms.PictureBox
        Me.cboLanguage = New System.Windows.Forms.ComboBox
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.panBBorder = New System.Windows.Forms.GroupBox
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.PrintRuler = New System.Drawing.Printing.PrintDocument
        Me.PrintFieldsSample = New System.Drawing.Printing.PrintDocument
        Me.PrintSample = New System.Drawing.Printing.PrintDocument
        Me.PrintMockCheque = New System.Drawing.Printing.PrintDocument
        Me.lbl1PaperSourceTitle = New System.Windows.Forms.Label
        Me.cbo1PaperSource = New System.Windows.Forms.ComboBox
        Me.lbl1PaperSource = New System.Windows.Forms.Label
        Me.panBanner.SuspendLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panButton.SuspendLayout()
        Me.panBottom.SuspendLayout()
        Me.panMiddle.SuspendLayout()
        Me.pan4PrintLoc.SuspendLayout()
        Me.gbChequeLocation.SuspendLayout()
        Me.panPreview.SuspendLayout()
        Me.picPaper.SuspendLayout()
        CType(Me.txtTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panNotes.SuspendLayout()
        Me.gbAlign.SuspendLayout()
        Me.gbOrientation.SuspendLayout()
        CType(Me.picLandscape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPortrait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan1IntroInfo.SuspendLayout()
        Me.gbBanksDetail.SuspendLayout()
        Me.pan3AdjustFields.SuspendLayout()
        Me.gbFont.SuspendLayout()
        Me.gbPrint.SuspendLayout()
        Me.gbChequeImage.SuspendLayout()
        Me.gbGridLine.SuspendLayout()
        Me.panPrintPreview.SuspendLayout()
        Me.panBack.SuspendLayout()
        CType(Me.picCheque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panVRuler.SuspendLayout()
        CType(Me.picVRuler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panHRuler.SuspendLayout()
        CType(Me.picHRuler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan2Select.SuspendLayout()
        Me.gb2Manual.SuspendLayout()
        Me.gbMeasurement.SuspendLayout()
        Me.gbChequeSize.SuspendLayout()
        CType(Me.txtChequeWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtChequeHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb2Template.SuspendLayout()
        Me.pan9Finish.SuspendLayout()
        Me.pan5OtherSettings.SuspendLayout()
        Me.gbPrintSecurity.SuspendLayout()
        CType(Me.picSecCheque, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.panBanner.Size = New System.Drawing.Size(689, 66)
        Me.panBanner.TabIndex = 3
        '
        'picPanImage
        '
        Me.picPanImage.Image = CType(resources.GetObject("picPanImage.Image"), System.Drawing.Image)
        Me.picPanImage.Location = New System.Drawing.Point(627, 11)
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
        Me.lblDescription.Size = New System.Drawing.Size(240, 13)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Your Assistant To Setup The Cheque's Alignment"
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
        Me.lblTitle.Size = New System.Drawing.Size(113, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Bank Setup Wizard"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(249, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnFinish
        '
        Me.btnFinish.Location = New System.Drawing.Point(165, 3)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(75, 23)
        Me.btnFinish.TabIndex = 15
        Me.btnFinish.Text = "&Finish"
        Me.btnFinish.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(84, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 14
        Me.btnNext.Text = "&Next >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(3, 3)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 23)
        Me.btnPrevious.TabIndex = 13
        Me.btnPrevious.Text = "< &Previous"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'panButton
        '
        Me.panButton.Controls.Add(Me.btnPrevious)
        Me.panButton.Controls.Add(Me.btnCancel)
        Me.panButton.Controls.Add(Me.btnNext)
        Me.panButton.Controls.Add(Me.btnFinish)
        Me.panButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.panButton.Location = New System.Drawing.Point(351, 0)
        Me.panButton.Name = "panButton"
        Me.panButton.Size = New System.Drawing.Size(338, 36)
        Me.panButton.TabIndex = 17
        '
        'panBottom
        '
        Me.panBottom.Controls.Add(Me.panButton)
        Me.panBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panBottom.Location = New System.Drawing.Point(0, 469)
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(689, 36)
        Me.panBottom.TabIndex = 18
        '
        'panMiddle
        '
        Me.panMiddle.Controls.Add(Me.pan1IntroInfo)
        Me.panMiddle.Controls.Add(Me.pan4PrintLoc)
        Me.panMiddle.Controls.Add(Me.pan3AdjustFields)
        Me.panMiddle.Controls.Add(Me.pan2Select)
        Me.panMiddle.Controls.Add(Me.pan9Finish)
        Me.panMiddle.Controls.Add(Me.pan5OtherSettings)
        Me.panMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panMiddle.Location = New System.Drawing.Point(0, 66)
        Me.panMiddle.Name = "panMiddle"
        Me.panMiddle.Size = New System.Drawing.Size(689, 403)
        Me.panMiddle.TabIndex = 19
        '
        'pan4PrintLoc
        '
        Me.pan4PrintLoc.Controls.Add(Me.cbo4PaperSize)
        Me.pan4PrintLoc.Controls.Add(Me.lbl4PaperSize)
        Me.pan4PrintLoc.Controls.Add(Me.btnPrintMockCheque)
        Me.pan4PrintLoc.Controls.Add(Me.btnPrintSample)
        Me.pan4PrintLoc.Controls.Add(Me.cboLocGuide)
        Me.pan4PrintLoc.Controls.Add(Me.lbl4Desc)
        Me.pan4PrintLoc.Controls.Add(Me.gbChequeLocation)
        Me.pan4PrintLoc.Controls.Add(Me.panNotes)
        Me.pan4PrintLoc.Controls.Add(Me.gbAlign)
        Me.pan4PrintLoc.Controls.Add(Me.gbOrientation)
        Me.pan4PrintLoc.Controls.Add(Me.lbl4Title)
        Me.pan4PrintLoc.Location = New System.Drawing.Point(3, 3)
        Me.pan4PrintLoc.Name = "pan4PrintLoc"
        Me.pan4PrintLoc.Size = New System.Drawing.Size(683, 394)
        Me.pan4PrintLoc.TabIndex = 3
        '
        'cbo4PaperSize
        '
        Me.cbo4PaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo4PaperSize.FormattingEnabled = True
        Me.cbo4PaperSize.Location = New System.Drawing.Point(457, 312)
        Me.cbo4PaperSize.Name = "cbo4PaperSize"
        Me.cbo4PaperSize.Size = New System.Drawing.Size(218, 21)
        Me.cbo4PaperSize.TabIndex = 33
        '
        'lbl4PaperSize
        '
        Me.lbl4PaperSize.AutoSize = True
        Me.lbl4PaperSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4PaperSize.Location = New System.Drawing.Point(382, 315)
        Me.lbl4PaperSize.Name = "lbl4PaperSize"
        Me.lbl4PaperSize.Size = New System.Drawing.Size(69, 13)
        Me.lbl4PaperSize.TabIndex = 32
        Me.lbl4PaperSize.Text = "Paper Size:"
        '
        'btnPrintMockCheque
        '
        Me.btnPrintMockCheque.Location = New System.Drawing.Point(107, 279)
        Me.btnPrintMockCheque.Name = "btnPrintMockCheque"
        Me.btnPrintMockCheque.Size = New System.Drawing.Size(122, 23)
        Me.btnPrintMockCheque.TabIndex = 29
        Me.btnPrintMockCheque.Text = "Print Mock Cheque"
        Me.btnPrintMockCheque.UseVisualStyleBackColor = True
        '
        'btnPrintSample
        '
        Me.btnPrintSample.Location = New System.Drawing.Point(236, 279)
        Me.btnPrintSample.Name = "btnPrintSample"
        Me.btnPrintSample.Size = New System.Drawing.Size(85, 23)
        Me.btnPrintSample.TabIndex = 24
        Me.btnPrintSample.Text = "Print Sample"
        Me.btnPrintSample.UseVisualStyleBackColor = True
        '
        'cboLocGuide
        '
        Me.cboLocGuide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocGuide.FormattingEnabled = True
        Me.cboLocGuide.Location = New System.Drawing.Point(11, 164)
        Me.cboLocGuide.Name = "cboLocGuide"
        Me.cboLocGuide.Size = New System.Drawing.Size(218, 21)
        Me.cboLocGuide.TabIndex = 28
        '
        'lbl4Desc
        '
        Me.lbl4Desc.AutoSize = True
        Me.lbl4Desc.Location = New System.Drawing.Point(8, 33)
        Me.lbl4Desc.Name = "lbl4Desc"
        Me.lbl4Desc.Size = New System.Drawing.Size(315, 312)
        Me.lbl4Desc.TabIndex = 27
        Me.lbl4Desc.Text = resources.GetString("lbl4Desc.Text")
        '
        'gbChequeLocation
        '
        Me.gbChequeLocation.Controls.Add(Me.lblMeasure3)
        Me.gbChequeLocation.Controls.Add(Me.btn4Down)
        Me.gbChequeLocation.Controls.Add(Me.btn4Up)
        Me.gbChequeLocation.Controls.Add(Me.btn4Right)
        Me.gbChequeLocation.Controls.Add(Me.panPreview)
        Me.gbChequeLocation.Controls.Add(Me.btn4Left)
        Me.gbChequeLocation.Controls.Add(Me.lblTop)
        Me.gbChequeLocation.Controls.Add(Me.txtTop)
        Me.gbChequeLocation.Controls.Add(Me.lblLeft)
        Me.gbChequeLocation.Controls.Add(Me.txtLeft)
        Me.gbChequeLocation.Location = New System.Drawing.Point(329, 17)
        Me.gbChequeLocation.Name = "gbChequeLocation"
        Me.gbChequeLocation.Size = New System.Drawing.Size(214, 197)
        Me.gbChequeLocation.TabIndex = 26
        Me.gbChequeLocation.TabStop = False
        Me.gbChequeLocation.Text = "Cheque Location"
        '
        'lblMeasure3
        '
        Me.lblMeasure3.AutoSize = True
        Me.lblMeasure3.Location = New System.Drawing.Point(155, 107)
        Me.lblMeasure3.Name = "lblMeasure3"
        Me.lblMeasure3.Size = New System.Drawing.Size(39, 13)
        Me.lblMeasure3.TabIndex = 29
        Me.lblMeasure3.Text = "Inches"
        '
        'btn4Down
        '
        Me.btn4Down.Font = New System.Drawing.Font("Webdings", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btn4Down.Image = CType(resources.GetObject("btn4Down.Image"), System.Drawing.Image)
        Me.btn4Down.Location = New System.Drawing.Point(156, 135)
        Me.btn4Down.Name = "btn4Down"
        Me.btn4Down.Size = New System.Drawing.Size(24, 23)
        Me.btn4Down.TabIndex = 28
        Me.btn4Down.UseVisualStyleBackColor = True
        '
        'btn4Up
        '
        Me.btn4Up.Font = New System.Drawing.Font("Webdings", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btn4Up.Image = CType(resources.GetObject("btn4Up.Image"), System.Drawing.Image)
        Me.btn4Up.Location = New System.Drawing.Point(156, 25)
        Me.btn4Up.Name = "btn4Up"
        Me.btn4Up.Size = New System.Drawing.Size(24, 23)
        Me.btn4Up.TabIndex = 27
        Me.btn4Up.UseVisualStyleBackColor = True
        '
        'btn4Right
        '
        Me.btn4Right.Font = New System.Drawing.Font("Webdings", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btn4Right.Image = CType(resources.GetObject("btn4Right.Image"), System.Drawing.Image)
        Me.btn4Right.Location = New System.Drawing.Point(129, 160)
        Me.btn4Right.Name = "btn4Right"
        Me.btn4Right.Size = New System.Drawing.Size(24, 23)
        Me.btn4Right.TabIndex = 26
        Me.btn4Right.UseVisualStyleBackColor = True
        '
        'panPreview
        '
        Me.panPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panPreview.Controls.Add(Me.picPaper)
        Me.panPreview.Location = New System.Drawing.Point(20, 25)
        Me.panPreview.Name = "panPreview"
        Me.panPreview.Size = New System.Drawing.Size(133, 133)
        Me.panPreview.TabIndex = 19
        '
        'picPaper
        '
        Me.picPaper.BackColor = System.Drawing.Color.White
        Me.picPaper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPaper.Controls.Add(Me.lblCheque)
        Me.picPaper.Location = New System.Drawing.Point(21, 5)
        Me.picPaper.Name = "picPaper"
        Me.picPaper.Size = New System.Drawing.Size(87, 119)
        Me.picPaper.TabIndex = 2
        '
        'lblCheque
        '
        Me.lblCheque.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCheque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCheque.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheque.Location = New System.Drawing.Point(0, 0)
        Me.lblCheque.Name = "lblCheque"
        Me.lblCheque.Size = New System.Drawing.Size(51, 30)
        Me.lblCheque.TabIndex = 1
        Me.lblCheque.Text = "A"
        Me.lblCheque.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn4Left
        '
        Me.btn4Left.Font = New System.Drawing.Font("Webdings", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btn4Left.Image = CType(resources.GetObject("btn4Left.Image"), System.Drawing.Image)
        Me.btn4Left.Location = New System.Drawing.Point(20, 160)
        Me.btn4Left.Name = "btn4Left"
        Me.btn4Left.Size = New System.Drawing.Size(24, 23)
        Me.btn4Left.TabIndex = 25
        Me.btn4Left.UseVisualStyleBackColor = True
        '
        'lblTop
        '
        Me.lblTop.AutoSize = True
        Me.lblTop.Location = New System.Drawing.Point(155, 67)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.Size = New System.Drawing.Size(29, 13)
        Me.lblTop.TabIndex = 2
        Me.lblTop.Text = "Top:"
        '
        'txtTop
        '
        Me.txtTop.DecimalPlaces = 2
        Me.txtTop.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.txtTop.Location = New System.Drawing.Point(156, 83)
        Me.txtTop.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(48, 21)
        Me.txtTop.TabIndex = 4
        '
        'lblLeft
        '
        Me.lblLeft.AutoSize = True
        Me.lblLeft.Location = New System.Drawing.Point(44, 164)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(30, 13)
        Me.lblLeft.TabIndex = 3
        Me.lblLeft.Text = "Left:"
        '
        'txtLeft
        '
        Me.txtLeft.DecimalPlaces = 2
        Me.txtLeft.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.txtLeft.Location = New System.Drawing.Point(75, 160)
        Me.txtLeft.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(48, 21)
        Me.txtLeft.TabIndex = 5
        '
        'panNotes
        '
        Me.panNotes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panNotes.Controls.Add(Me.lblNotes)
        Me.panNotes.Location = New System.Drawing.Point(382, 220)
        Me.panNotes.Name = "panNotes"
        Me.panNotes.Size = New System.Drawing.Size(294, 81)
        Me.panNotes.TabIndex = 23
        '
        'lblNotes
        '
        Me.lblNotes.Location = New System.Drawing.Point(3, 4)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(285, 75)
        Me.lblNotes.TabIndex = 0
        Me.lblNotes.Text = "Please be aware that the coordinate of (0,0) is not the edge of the A4 paper due " & _
            "to non-printable area of the printer. The coordinate may have negative value in" & _
            " order to print accurately."
        '
        'gbAlign
        '
        Me.gbAlign.Controls.Add(Me.btnBottomRight)
        Me.gbAlign.Controls.Add(Me.btnBottomMiddle)
        Me.gbAlign.Controls.Add(Me.btnBottomLeft)
        Me.gbAlign.Controls.Add(Me.btnMiddleRight)
        Me.gbAlign.Controls.Add(Me.btnMiddleLeft)
        Me.gbAlign.Controls.Add(Me.btnTopRight)
        Me.gbAlign.Controls.Add(Me.btnTopMiddle)
        Me.gbAlign.Controls.Add(Me.btnTopLeft)
        Me.gbAlign.Location = New System.Drawing.Point(549, 81)
        Me.gbAlign.Name = "gbAlign"
        Me.gbAlign.Size = New System.Drawing.Size(127, 133)
        Me.gbAlign.TabIndex = 22
        Me.gbAlign.TabStop = False
        Me.gbAlign.Text = "Quick Align"
        '
        'btnBottomRight
        '
        Me.btnBottomRight.Image = CType(resources.GetObject("btnBottomRight.Image"), System.Drawing.Image)
        Me.btnBottomRight.Location = New System.Drawing.Point(86, 95)
        Me.btnBottomRight.Name = "btnBottomRight"
        Me.btnBottomRight.Size = New System.Drawing.Size(34, 34)
        Me.btnBottomRight.TabIndex = 8
        Me.btnBottomRight.UseVisualStyleBackColor = True
        '
        'btnBottomMiddle
        '
        Me.btnBottomMiddle.Image = CType(resources.GetObject("btnBottomMiddle.Image"), System.Drawing.Image)
        Me.btnBottomMiddle.Location = New System.Drawing.Point(46, 94)
        Me.btnBottomMiddle.Name = "btnBottomMiddle"
        Me.btnBottomMiddle.Size = New System.Drawing.Size(34, 34)
        Me.btnBottomMiddle.TabIndex = 7
        Me.btnBottomMiddle.UseVisualStyleBackColor = True
        '
        'btnBottomLeft
        '
        Me.btnBottomLeft.Image = CType(resources.GetObject("btnBottomLeft.Image"), System.Drawing.Image)
        Me.btnBottomLeft.Location = New System.Drawing.Point(6, 94)
        Me.btnBottomLeft.Name = "btnBottomLeft"
        Me.btnBottomLeft.Size = New System.Drawing.Size(34, 34)
        Me.btnBottomLeft.TabIndex = 6
        Me.btnBottomLeft.UseVisualStyleBackColor = True
        '
        'btnMiddleRight
        '
        Me.btnMiddleRight.Image = CType(resources.GetObject("btnMiddleRight.Image"), System.Drawing.Image)
        Me.btnMiddleRight.Location = New System.Drawing.Point(86, 54)
        Me.btnMiddleRight.Name = "btnMiddleRight"
        Me.btnMiddleRight.Size = New System.Drawing.Size(34, 34)
        Me.btnMiddleRight.TabIndex = 5
        Me.btnMiddleRight.UseVisualStyleBackColor = True
        '
        'btnMiddleLeft
        '
        Me.btnMiddleLeft.Image = CType(resources.GetObject("btnMiddleLeft.Image"), System.Drawing.Image)
        Me.btnMiddleLeft.Location = New System.Drawing.Point(6, 54)
        Me.btnMiddleLeft.Name = "btnMiddleLeft"
        Me.btnMiddleLeft.Size = New System.Drawing.Size(34, 34)
        Me.btnMiddleLeft.TabIndex = 3
        Me.btnMiddleLeft.UseVisualStyleBackColor = True
        '
        'btnTopRight
        '
        Me.btnTopRight.Image = CType(resources.GetObject("btnTopRight.Image"), System.Drawing.Image)
        Me.btnTopRight.Location = New System.Drawing.Point(86, 15)
        Me.btnTopRight.Name = "btnTopRight"
        Me.btnTopRight.Size = New System.Drawing.Size(34, 34)
        Me.btnTopRight.TabIndex = 2
        Me.btnTopRight.UseVisualStyleBackColor = True
        '
        'btnTopMiddle
        '
        Me.btnTopMiddle.Image = CType(resources.GetObject("btnTopMiddle.Image"), System.Drawing.Image)
        Me.btnTopMiddle.Location = New System.Drawing.Point(46, 14)
        Me.btnTopMiddle.Name = "btnTopMiddle"
        Me.btnTopMiddle.Size = New System.Drawing.Size(34, 34)
        Me.btnTopMiddle.TabIndex = 1
        Me.btnTopMiddle.UseVisualStyleBackColor = True
        '
        'btnTopLeft
        '
        Me.btnTopLeft.Image = CType(resources.GetObject("btnTopLeft.Image"), System.Drawing.Image)
        Me.btnTopLeft.Location = New System.Drawing.Point(6, 14)
        Me.btnTopLeft.Name = "btnTopLeft"
        Me.btnTopLeft.Size = New System.Drawing.Size(34, 34)
        Me.btnTopLeft.TabIndex = 0
        Me.btnTopLeft.UseVisualStyleBackColor = True
        '
        'gbOrientation
        '
        Me.gbOrientation.Controls.Add(Me.radioLandscape)
        Me.gbOrientation.Controls.Add(Me.radioPortrait)
        Me.gbOrientation.Controls.Add(Me.picLandscape)
        Me.gbOrientation.Controls.Add(Me.picPortrait)
        Me.gbOrientation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbOrientation.Location = New System.Drawing.Point(549, 17)
        Me.gbOrientation.Name = "gbOrientation"
        Me.gbOrientation.Size = New System.Drawing.Size(127, 58)
        Me.gbOrientation.TabIndex = 17
        Me.gbOrientation.TabStop = False
        Me.gbOrientation.Text = "Orientation"
        '
        'radioLandscape
        '
        Me.radioLandscape.AutoSize = True
        Me.radioLandscape.Location = New System.Drawing.Point(47, 34)
        Me.radioLandscape.Name = "radioLandscape"
        Me.radioLandscape.Size = New System.Drawing.Size(76, 17)
        Me.radioLandscape.TabIndex = 3
        Me.radioLandscape.Text = "Landscape"
        Me.radioLandscape.UseVisualStyleBackColor = True
        '
        'radioPortrait
        '
        Me.radioPortrait.AutoSize = True
        Me.radioPortrait.Checked = True
        Me.radioPortrait.Location = New System.Drawing.Point(47, 16)
        Me.radioPortrait.Name = "radioPortrait"
        Me.radioPortrait.Size = New System.Drawing.Size(61, 17)
        Me.radioPortrait.TabIndex = 2
        Me.radioPortrait.TabStop = True
        Me.radioPortrait.Text = "Portrait"
        Me.radioPortrait.UseVisualStyleBackColor = True
        '
        'picLandscape
        '
        Me.picLandscape.Image = CType(resources.GetObject("picLandscape.Image"), System.Drawing.Image)
        Me.picLandscape.Location = New System.Drawing.Point(8, 19)
        Me.picLandscape.Name = "picLandscape"
        Me.picLandscape.Size = New System.Drawing.Size(32, 32)
        Me.picLandscape.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLandscape.TabIndex = 0
        Me.picLandscape.TabStop = False
        '
        'picPortrait
        '
        Me.picPortrait.Image = CType(resources.GetObject("picPortrait.Image"), System.Drawing.Image)
        Me.picPortrait.Location = New System.Drawing.Point(8, 19)
        Me.picPortrait.Name = "picPortrait"
        Me.picPortrait.Size = New System.Drawing.Size(32, 32)
        Me.picPortrait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPortrait.TabIndex = 1
        Me.picPortrait.TabStop = False
        '
        'lbl4Title
        '
        Me.lbl4Title.AutoSize = True
        Me.lbl4Title.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4Title.Location = New System.Drawing.Point(8, 14)
        Me.lbl4Title.Name = "lbl4Title"
        Me.lbl4Title.Size = New System.Drawing.Size(196, 13)
        Me.lbl4Title.TabIndex = 1
        Me.lbl4Title.Text = "Adjust Cheque's Printing Location"
        '
        'pan1IntroInfo
        '
        Me.pan1IntroInfo.Controls.Add(Me.lbl1PaperSourceTitle)
        Me.pan1IntroInfo.Controls.Add(Me.cbo1PaperSource)
        Me.pan1IntroInfo.Controls.Add(Me.lbl1PaperSource)
        Me.pan1IntroInfo.Controls.Add(Me.lbl2Printer)
        Me.pan1IntroInfo.Controls.Add(Me.cboPrinterName)
        Me.pan1IntroInfo.Controls.Add(Me.lblPrinterName)
        Me.pan1IntroInfo.Controls.Add(Me.lbl1Title)
        Me.pan1IntroInfo.Controls.Add(Me.gbBanksDetail)
        Me.pan1IntroInfo.Controls.Add(Me.lblIntroDescription)
        Me.pan1IntroInfo.Location = New System.Drawing.Point(3, 3)
        Me.pan1IntroInfo.Name = "pan1IntroInfo"
        Me.pan1IntroInfo.Size = New System.Drawing.Size(683, 394)
        Me.pan1IntroInfo.TabIndex = 0
        '
        'lbl2Printer
        '
        Me.lbl2Printer.AutoSize = True
        Me.lbl2Printer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2Printer.Location = New System.Drawing.Point(8, 228)
        Me.lbl2Printer.Name = "lbl2Printer"
        Me.lbl2Printer.Size = New System.Drawing.Size(265, 13)
        Me.lbl2Printer.TabIndex = 10
        Me.lbl2Printer.Text = "Select the default printer to print this cheque:"
        '
        'cboPrinterName
        '
        Me.cboPrinterName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinterName.FormattingEnabled = True
        Me.cboPrinterName.Location = New System.Drawing.Point(87, 254)
        Me.cboPrinterName.Name = "cboPrinterName"
        Me.cboPrinterName.Size = New System.Drawing.Size(175, 21)
        Me.cboPrinterName.TabIndex = 30
        '
        'lblPrinterName
        '
        Me.lblPrinterName.AutoSize = True
        Me.lblPrinterName.Location = New System.Drawing.Point(8, 257)
        Me.lblPrinterName.Name = "lblPrinterName"
        Me.lblPrinterName.Size = New System.Drawing.Size(73, 13)
        Me.lblPrinterName.TabIndex = 29
        Me.lblPrinterName.Text = "Printer Name:"
        '
        'lbl1Title
        '
        Me.lbl1Title.AutoSize = True
        Me.lbl1Title.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1Title.Location = New System.Drawing.Point(8, 71)
        Me.lbl1Title.Name = "lbl1Title"
        Me.lbl1Title.Size = New System.Drawing.Size(115, 13)
        Me.lbl1Title.TabIndex = 2
        Me.lbl1Title.Text = "Bank's Information"
        '
        'gbBanksDetail
        '
        Me.gbBanksDetail.Controls.Add(Me.chkPrintMemo)
        Me.gbBanksDetail.Controls.Add(Me.txtBranch)
        Me.gbBanksDetail.Controls.Add(Me.lblBranch)
        Me.gbBanksDetail.Controls.Add(Me.txtChequeNo)
        Me.gbBanksDetail.Controls.Add(Me.lblCurrChequeNo)
        Me.gbBanksDetail.Controls.Add(Me.txtAccNo)
        Me.gbBanksDetail.Controls.Add(Me.lblAccNo)
        Me.gbBanksDetail.Controls.Add(Me.txtBankCode)
        Me.gbBanksDetail.Controls.Add(Me.lblBankCode)
        Me.gbBanksDetail.Controls.Add(Me.txtBankName)
        Me.gbBanksDetail.Controls.Add(Me.lblBankName)
        Me.gbBanksDetail.Location = New System.Drawing.Point(11, 87)
        Me.gbBanksDetail.Name = "gbBanksDetail"
        Me.gbBanksDetail.Size = New System.Drawing.Size(468, 128)
        Me.gbBanksDetail.TabIndex = 1
        Me.gbBanksDetail.TabStop = False
        '
        'chkPrintMemo
        '
        Me.chkPrintMemo.AutoSize = True
        Me.chkPrintMemo.Location = New System.Drawing.Point(273, 105)
        Me.chkPrintMemo.Name = "chkPrintMemo"
        Me.chkPrintMemo.Size = New System.Drawing.Size(181, 17)
        Me.chkPrintMemo.TabIndex = 28
        Me.chkPrintMemo.Text = "Print Company Name/Memo field"
        Me.chkPrintMemo.UseVisualStyleBackColor = True
        '
        'txtBranch
        '
        Me.txtBranch.Location = New System.Drawing.Point(78, 78)
        Me.txtBranch.MaxLength = 20
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(104, 21)
        Me.txtBranch.TabIndex = 25
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Location = New System.Drawing.Point(8, 81)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(44, 13)
        Me.lblBranch.TabIndex = 24
        Me.lblBranch.Text = "Branch:"
        '
        'txtChequeNo
        '
        Me.txtChequeNo.Location = New System.Drawing.Point(350, 78)
        Me.txtChequeNo.MaxLength = 50
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.Size = New System.Drawing.Size(104, 21)
        Me.txtChequeNo.TabIndex = 27
        '
        'lblCurrChequeNo
        '
        Me.lblCurrChequeNo.AutoSize = True
        Me.lblCurrChequeNo.Location = New System.Drawing.Point(245, 81)
        Me.lblCurrChequeNo.Name = "lblCurrChequeNo"
        Me.lblCurrChequeNo.Size = New System.Drawing.Size(99, 13)
        Me.lblCurrChequeNo.TabIndex = 26
        Me.lblCurrChequeNo.Text = "Current Cheque #:"
        '
        'txtAccNo
        '
        Me.txtAccNo.Location = New System.Drawing.Point(295, 52)
        Me.txtAccNo.MaxLength = 50
        Me.txtAccNo.Name = "txtAccNo"
        Me.txtAccNo.Size = New System.Drawing.Size(160, 21)
        Me.txtAccNo.TabIndex = 23
        '
        'lblAccNo
        '
        Me.lblAccNo.AutoSize = True
        Me.lblAccNo.Location = New System.Drawing.Point(199, 55)
        Me.lblAccNo.Name = "lblAccNo"
        Me.lblAccNo.Size = New System.Drawing.Size(90, 13)
        Me.lblAccNo.TabIndex = 22
        Me.lblAccNo.Text = "Account Number:"
        '
        'txtBankCode
        '
        Me.txtBankCode.Location = New System.Drawing.Point(78, 52)
        Me.txtBankCode.MaxLength = 20
        Me.txtBankCode.Name = "txtBankCode"
        Me.txtBankCode.Size = New System.Drawing.Size(104, 21)
        Me.txtBankCode.TabIndex = 19
        '
        'lblBankCode
        '
        Me.lblBankCode.AutoSize = True
        Me.lblBankCode.Location = New System.Drawing.Point(8, 55)
        Me.lblBankCode.Name = "lblBankCode"
        Me.lblBankCode.Size = New System.Drawing.Size(62, 13)
        Me.lblBankCode.TabIndex = 18
        Me.lblBankCode.Text = "Bank Code:"
        '
        'txtBankName
        '
        Me.txtBankName.Location = New System.Drawing.Point(78, 24)
        Me.txtBankName.MaxLength = 255
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(377, 21)
        Me.txtBankName.TabIndex = 17
        '
        'lblBankName
        '
        Me.lblBankName.AutoSize = True
        Me.lblBankName.Location = New System.Drawing.Point(8, 27)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(64, 13)
        Me.lblBankName.TabIndex = 16
        Me.lblBankName.Text = "Bank Name:"
        '
        'lblIntroDescription
        '
        Me.lblIntroDescription.AutoSize = True
        Me.lblIntroDescription.Location = New System.Drawing.Point(8, 14)
        Me.lblIntroDescription.Name = "lblIntroDescription"
        Me.lblIntroDescription.Size = New System.Drawing.Size(391, 39)
        Me.lblIntroDescription.TabIndex = 0
        Me.lblIntroDescription.Text = "Welcome to calriLix ezyCheque Bank Setup Wizard." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This wizard will " & _
            "guide you through a series of steps to setup cheque's alignment."
        '
        'pan3AdjustFields
        '
        Me.pan3AdjustFields.Controls.Add(Me.lbl3Step3)
        Me.pan3AdjustFields.Controls.Add(Me.lbl3Title)
        Me.pan3AdjustFields.Controls.Add(Me.lbl3Method2)
        Me.pan3AdjustFields.Controls.Add(Me.gbFont)
        Me.pan3AdjustFields.Controls.Add(Me.gbPrint)
        Me.pan3AdjustFields.Controls.Add(Me.lbl3Method1)
        Me.pan3AdjustFields.Controls.Add(Me.gbChequeImage)
        Me.pan3AdjustFields.Controls.Add(Me.gbGridLine)
        Me.pan3AdjustFields.Controls.Add(Me.panPrintPreview)
        Me.pan3AdjustFields.Location = New System.Drawing.Point(3, 3)
        Me.pan3AdjustFields.Name = "pan3AdjustFields"
        Me.pan3AdjustFields.Size = New System.Drawing.Size(683, 394)
        Me.pan3AdjustFields.TabIndex = 2
        '
        'lbl3Step3
        '
        Me.lbl3Step3.AutoSize = True
        Me.lbl3Step3.Location = New System.Drawing.Point(487, 48)
        Me.lbl3Step3.Name = "lbl3Step3"
        Me.lbl3Step3.Size = New System.Drawing.Size(190, 39)
        Me.lbl3Step3.TabIndex = 18
        Me.lbl3Step3.Text = "Step 3: Print sample and if the fields" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "             are not in the proper location," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "             r" & _
            "epeat Step 2 and 3."
        '
        'lbl3Title
        '
        Me.lbl3Title.AutoSize = True
        Me.lbl3Title.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3Title.Location = New System.Drawing.Point(8, 14)
        Me.lbl3Title.Name = "lbl3Title"
        Me.lbl3Title.Size = New System.Drawing.Size(196, 13)
        Me.lbl3Title.TabIndex = 17
        Me.lbl3Title.Text = "Adjust Cheque's Printing Location"
        '
        'lbl3Method2
        '
        Me.lbl3Method2.AutoSize = True
        Me.lbl3Method2.Location = New System.Drawing.Point(240, 33)
        Me.lbl3Method2.Name = "lbl3Method2"
        Me.lbl3Method2.Size = New System.Drawing.Size(233, 39)
        Me.lbl3Method2.TabIndex = 16
        Me.lbl3Method2.Text = "METHOD 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Step 1: Insert scanned cheque image" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Step 2: Adjust field" & _
            "s base on the cheque image"
        '
        'gbFont
        '
        Me.gbFont.Controls.Add(Me.btnFontSettings)
        Me.gbFont.Location = New System.Drawing.Point(580, 330)
        Me.gbFont.Name = "gbFont"
        Me.gbFont.Size = New System.Drawing.Size(101, 60)
        Me.gbFont.TabIndex = 15
        Me.gbFont.TabStop = False
        Me.gbFont.Text = "Font"
        '
        'btnFontSettings
        '
        Me.btnFontSettings.Location = New System.Drawing.Point(14, 22)
        Me.btnFontSettings.Name = "btnFontSettings"
        Me.btnFontSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnFontSettings.TabIndex = 10
        Me.btnFontSettings.Text = "Change..."
        Me.btnFontSettings.UseVisualStyleBackColor = True
        '
        'gbPrint
        '
        Me.gbPrint.Controls.Add(Me.btnPrintRuler)
        Me.gbPrint.Controls.Add(Me.btnPrintFieldsSample)
        Me.gbPrint.Location = New System.Drawing.Point(580, 85)
        Me.gbPrint.Name = "gbPrint"
        Me.gbPrint.Size = New System.Drawing.Size(101, 76)
        Me.gbPrint.TabIndex = 14
        Me.gbPrint.TabStop = False
        '
        'btnPrintRuler
        '
        Me.btnPrintRuler.Location = New System.Drawing.Point(14, 14)
        Me.btnPrintRuler.Name = "btnPrintRuler"
        Me.btnPrintRuler.Size = New System.Drawing.Size(75, 23)
        Me.btnPrintRuler.TabIndex = 13
        Me.btnPrintRuler.Text = "Print Ruler"
        Me.btnPrintRuler.UseVisualStyleBackColor = True
        '
        'btnPrintFieldsSample
        '
        Me.btnPrintFieldsSample.Location = New System.Drawing.Point(14, 43)
        Me.btnPrintFieldsSample.Name = "btnPrintFieldsSample"
        Me.btnPrintFieldsSample.Size = New System.Drawing.Size(75, 23)
        Me.btnPrintFieldsSample.TabIndex = 12
        Me.btnPrintFieldsSample.Text = "Print Sample"
        Me.btnPrintFieldsSample.UseVisualStyleBackColor = True
        '
        'lbl3Method1
        '
        Me.lbl3Method1.AutoSize = True
        Me.lbl3Method1.Location = New System.Drawing.Point(8, 34)
        Me.lbl3Method1.Name = "lbl3Method1"
        Me.lbl3Method1.Size = New System.Drawing.Size(226, 39)
        Me.lbl3Method1.TabIndex = 11
        Me.lbl3Method1.Text = "METHOD 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Step 1: Print Ruler" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Step 2: Adjust fields with the use of " & _
            "the Ruler"
        '
        'gbChequeImage
        '
        Me.gbChequeImage.Controls.Add(Me.chkShowChequeImage)
        Me.gbChequeImage.Controls.Add(Me.btnDeleteImage)
        Me.gbChequeImage.Controls.Add(Me.btnChangeImage)
        Me.gbChequeImage.Location = New System.Drawing.Point(580, 224)
        Me.gbChequeImage.Name = "gbChequeImage"
        Me.gbChequeImage.Size = New System.Drawing.Size(101, 100)
        Me.gbChequeImage.TabIndex = 10
        Me.gbChequeImage.TabStop = False
        Me.gbChequeImage.Text = "Cheque Image"
        '
        'chkShowChequeImage
        '
        Me.chkShowChequeImage.AutoSize = True
        Me.chkShowChequeImage.Location = New System.Drawing.Point(7, 77)
        Me.chkShowChequeImage.Name = "chkShowChequeImage"
        Me.chkShowChequeImage.Size = New System.Drawing.Size(85, 17)
        Me.chkShowChequeImage.TabIndex = 2
        Me.chkShowChequeImage.Text = "Show Image"
        Me.chkShowChequeImage.UseVisualStyleBackColor = True
        '
        'btnDeleteImage
        '
        Me.btnDeleteImage.Location = New System.Drawing.Point(14, 49)
        Me.btnDeleteImage.Name = "btnDeleteImage"
        Me.btnDeleteImage.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteImage.TabIndex = 1
        Me.btnDeleteImage.Text = "Delete"
        Me.btnDeleteImage.UseVisualStyleBackColor = True
        '
        'btnChangeImage
        '
        Me.btnChangeImage.Location = New System.Drawing.Point(14, 20)
        Me.btnChangeImage.Name = "btnChangeImage"
        Me.btnChangeImage.Size = New System.Drawing.Size(75, 23)
        Me.btnChangeImage.TabIndex = 0
        Me.btnChangeImage.Text = "Insert..."
        Me.btnChangeImage.UseVisualStyleBackColor = True
        '
        'gbGridLine
        '
        Me.gbGridLine.Controls.Add(Me.chkDrawGrid)
        Me.gbGridLine.Location = New System.Drawing.Point(580, 163)
        Me.gbGridLine.Name = "gbGridLine"
        Me.gbGridLine.Size = New System.Drawing.Size(101, 55)
        Me.gbGridLine.TabIndex = 9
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
        Me.panPrintPreview.Location = New System.Drawing.Point(11, 91)
        Me.panPrintPreview.Name = "panPrintPreview"
        Me.panPrintPreview.Size = New System.Drawing.Size(563, 300)
        Me.panPrintPreview.TabIndex = 8
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 20
        Me.VScrollBar1.Location = New System.Drawing.Point(545, 25)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 257)
        Me.VScrollBar1.TabIndex = 8
        Me.VScrollBar1.Value = 80
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(26, 281)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(514, 17)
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
        Me.panBack.Size = New System.Drawing.Size(521, 257)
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
        Me.picCheque.Size = New System.Drawing.Size(495, 250)
        Me.picCheque.TabIndex = 1
        Me.picCheque.TabStop = False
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
        'panHRuler
        '
        Me.panHRuler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panHRuler.Controls.Add(Me.picHRuler)
        Me.panHRuler.Location = New System.Drawing.Point(26, 0)
        Me.panHRuler.Name = "panHRuler"
        Me.panHRuler.Size = New System.Drawing.Size(521, 25)
        Me.panHRuler.TabIndex = 5
        '
        'picHRuler
        '
        Me.picHRuler.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picHRuler.Location = New System.Drawing.Point(0, 0)
        Me.picHRuler.Name = "picHRuler"
        Me.picHRuler.Size = New System.Drawing.Size(520, 25)
        Me.picHRuler.TabIndex = 0
        Me.picHRuler.TabStop = False
        '
        'pan2Select
        '
        Me.pan2Select.Controls.Add(Me.radio2SelectTemplate)
        Me.pan2Select.Controls.Add(Me.gb2Manual)
        Me.pan2Select.Controls.Add(Me.gb2Template)
        Me.pan2Select.Controls.Add(Me.radio2SelectManual)
        Me.pan2Select.Controls.Add(Me.lbl2Title)
        Me.pan2Select.Location = New System.Drawing.Point(3, 3)
        Me.pan2Select.Name = "pan2Select"
        Me.pan2Select.Size = New System.Drawing.Size(683, 394)
        Me.pan2Select.TabIndex = 1
        '
        'radio2SelectTemplate
        '
        Me.radio2SelectTemplate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.radio2SelectTemplate.Location = New System.Drawing.Point(11, 36)
        Me.radio2SelectTemplate.Name = "radio2SelectTemplate"
        Me.radio2SelectTemplate.Size = New System.Drawing.Size(322, 83)
        Me.radio2SelectTemplate.TabIndex = 1
        Me.radio2SelectTemplate.TabStop = True
        Me.radio2SelectTemplate.Text = resources.GetString("radio2SelectTemplate.Text")
        Me.radio2SelectTemplate.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.radio2SelectTemplate.UseVisualStyleBackColor = True
        '
        'gb2Manual
        '
        Me.gb2Manual.Controls.Add(Me.gbMeasurement)
        Me.gb2Manual.Controls.Add(Me.cboDateType)
        Me.gb2Manual.Controls.Add(Me.lblDateType)
        Me.gb2Manual.Controls.Add(Me.gbChequeSize)
        Me.gb2Manual.Location = New System.Drawing.Point(348, 119)
        Me.gb2Manual.Name = "gb2Manual"
        Me.gb2Manual.Size = New System.Drawing.Size(322, 269)
        Me.gb2Manual.TabIndex = 4
        Me.gb2Manual.TabStop = False
        '
        'gbMeasurement
        '
        Me.gbMeasurement.Controls.Add(Me.radioInches)
        Me.gbMeasurement.Controls.Add(Me.radioCM)
        Me.gbMeasurement.Location = New System.Drawing.Point(16, 128)
        Me.gbMeasurement.Name = "gbMeasurement"
        Me.gbMeasurement.Size = New System.Drawing.Size(139, 75)
        Me.gbMeasurement.TabIndex = 11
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
        'cboDateType
        '
        Me.cboDateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateType.FormattingEnabled = True
        Me.cboDateType.Location = New System.Drawing.Point(76, 14)
        Me.cboDateType.Name = "cboDateType"
        Me.cboDateType.Size = New System.Drawing.Size(158, 21)
        Me.cboDateType.TabIndex = 10
        '
        'lblDateType
        '
        Me.lblDateType.AutoSize = True
        Me.lblDateType.Location = New System.Drawing.Point(6, 17)
        Me.lblDateType.Name = "lblDateType"
        Me.lblDateType.Size = New System.Drawing.Size(61, 13)
        Me.lblDateType.TabIndex = 9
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
        Me.gbChequeSize.Location = New System.Drawing.Point(16, 41)
        Me.gbChequeSize.Name = "gbChequeSize"
        Me.gbChequeSize.Size = New System.Drawing.Size(194, 81)
        Me.gbChequeSize.TabIndex = 7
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
        'gb2Template
        '
        Me.gb2Template.Controls.Add(Me.lbl2TemplateFilePath)
        Me.gb2Template.Controls.Add(Me.lbl2TemplateOr)
        Me.gb2Template.Controls.Add(Me.btnImport)
        Me.gb2Template.Controls.Add(Me.lbTemplateFile)
        Me.gb2Template.Location = New System.Drawing.Point(11, 119)
        Me.gb2Template.Name = "gb2Template"
        Me.gb2Template.Size = New System.Drawing.Size(322, 269)
        Me.gb2Template.TabIndex = 3
        Me.gb2Template.TabStop = False
        '
        'lbl2TemplateFilePath
        '
        Me.lbl2TemplateFilePath.Location = New System.Drawing.Point(11, 226)
        Me.lbl2TemplateFilePath.Name = "lbl2TemplateFilePath"
        Me.lbl2TemplateFilePath.Size = New System.Drawing.Size(299, 41)
        Me.lbl2TemplateFilePath.TabIndex = 4
        '
        'lbl2TemplateOr
        '
        Me.lbl2TemplateOr.AutoSize = True
        Me.lbl2TemplateOr.Location = New System.Drawing.Point(11, 203)
        Me.lbl2TemplateOr.Name = "lbl2TemplateOr"
        Me.lbl2TemplateOr.Size = New System.Drawing.Size(103, 13)
        Me.lbl2TemplateOr.TabIndex = 3
        Me.lbl2TemplateOr.Text = "OR select other file:"
        '
        'btnImport
        '
        Me.btnImport.Image = CType(resources.GetObject("btnImport.Image"), System.Drawing.Image)
        Me.btnImport.Location = New System.Drawing.Point(117, 199)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(119, 23)
        Me.btnImport.TabIndex = 2
        Me.btnImport.Text = "Import from file"
        Me.btnImport.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'lbTemplateFile
        '
        Me.lbTemplateFile.FormattingEnabled = True
        Me.lbTemplateFile.Location = New System.Drawing.Point(14, 20)
        Me.lbTemplateFile.Name = "lbTemplateFile"
        Me.lbTemplateFile.Size = New System.Drawing.Size(171, 173)
        Me.lbTemplateFile.TabIndex = 0
        '
        'radio2SelectManual
        '
        Me.radio2SelectManual.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.radio2SelectManual.Location = New System.Drawing.Point(347, 36)
        Me.radio2SelectManual.Name = "radio2SelectManual"
        Me.radio2SelectManual.Size = New System.Drawing.Size(322, 83)
        Me.radio2SelectManual.TabIndex = 2
        Me.radio2SelectManual.TabStop = True
        Me.radio2SelectManual.Text = resources.GetString("radio2SelectManual.Text")
        Me.radio2SelectManual.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.radio2SelectManual.UseVisualStyleBackColor = True
        '
        'lbl2Title
        '
        Me.lbl2Title.AutoSize = True
        Me.lbl2Title.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2Title.Location = New System.Drawing.Point(8, 14)
        Me.lbl2Title.Name = "lbl2Title"
        Me.lbl2Title.Size = New System.Drawing.Size(228, 13)
        Me.lbl2Title.TabIndex = 0
        Me.lbl2Title.Text = "Select Template or Manual Adjustment"
        '
        'pan9Finish
        '
        Me.pan9Finish.Controls.Add(Me.lbl9Description)
        Me.pan9Finish.Controls.Add(Me.lbl9Title)
        Me.pan9Finish.Location = New System.Drawing.Point(3, 3)
        Me.pan9Finish.Name = "pan9Finish"
        Me.pan9Finish.Size = New System.Drawing.Size(683, 394)
        Me.pan9Finish.TabIndex = 6
        '
        'lbl9Description
        '
        Me.lbl9Description.Location = New System.Drawing.Point(8, 41)
        Me.lbl9Description.Name = "lbl9Description"
        Me.lbl9Description.Size = New System.Drawing.Size(380, 95)
        Me.lbl9Description.TabIndex = 11
        Me.lbl9Description.Text = resources.GetString("lbl9Description.Text")
        '
        'lbl9Title
        '
        Me.lbl9Title.AutoSize = True
        Me.lbl9Title.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl9Title.Location = New System.Drawing.Point(8, 14)
        Me.lbl9Title.Name = "lbl9Title"
        Me.lbl9Title.Size = New System.Drawing.Size(85, 13)
        Me.lbl9Title.TabIndex = 10
        Me.lbl9Title.Text = "Save Settings"
        '
        'pan5OtherSettings
        '
        Me.pan5OtherSettings.Controls.Add(Me.lbl5Title)
        Me.pan5OtherSettings.Controls.Add(Me.gbPrintSecurity)
        Me.pan5OtherSettings.Controls.Add(Me.cboLanguage)
        Me.pan5OtherSettings.Controls.Add(Me.lblLanguage)
        Me.pan5OtherSettings.Location = New System.Drawing.Point(3, 3)
        Me.pan5OtherSettings.Name = "pan5OtherSettings"
        Me.pan5OtherSettings.Size = New System.Drawing.Size(683, 394)
        Me.pan5OtherSettings.TabIndex = 5
        '
        'lbl5Title
        '
        Me.lbl5Title.AutoSize = True
        Me.lbl5Title.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5Title.Location = New System.Drawing.Point(8, 14)
        Me.lbl5Title.Name = "lbl5Title"
        Me.lbl5Title.Size = New System.Drawing.Size(89, 13)
        Me.lbl5Title.TabIndex = 9
        Me.lbl5Title.Text = "Other Settings"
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
        Me.gbPrintSecurity.Location = New System.Drawing.Point(11, 111)
        Me.gbPrintSecurity.Name = "gbPrintSecurity"
        Me.gbPrintSecurity.Size = New System.Drawing.Size(200, 112)
        Me.gbPrintSecurity.TabIndex = 8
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
        'cboLanguage
        '
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(11, 63)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.Size = New System.Drawing.Size(190, 21)
        Me.cboLanguage.TabIndex = 3
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.Location = New System.Drawing.Point(8, 46)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(155, 13)
        Me.lblLanguage.TabIndex = 2
        Me.lblLanguage.Text = "Language for Amount in Word:"
        '
        'panBBorder
        '
        Me.panBBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBBorder.Location = New System.Drawing.Point(0, 66)
        Me.panBBorder.Name = "panBBorder"
        Me.panBBorder.Size = New System.Drawing.Size(689, 2)
        Me.panBBorder.TabIndex = 20
        Me.panBBorder.TabStop = False
        '
        'OpenFile
        '
        Me.OpenFile.FileName = "OpenFileDialog1"
        '
        'lbl1PaperSourceTitle
        '
        Me.lbl1PaperSourceTitle.AutoSize = True
        Me.lbl1PaperSourceTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1PaperSourceTitle.Location = New System.Drawing.Point(10, 288)
        Me.lbl1PaperSourceTitle.Name = "lbl1PaperSourceTitle"
        Me.lbl1PaperSourceTitle.Size = New System.Drawing.Size(348, 26)
        Me.lbl1PaperSourceTitle.TabIndex = 34
        Me.lbl1PaperSourceTitle.Text = "Select the default printer's paper source to print this cheque" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(select none for de" & _
            "fault paper source):"
        '
        'cbo1PaperSource
        '
        Me.cbo1PaperSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo1PaperSource.FormattingEnabled = True
        Me.cbo1PaperSource.Location = New System.Drawing.Point(89, 322)
        Me.cbo1PaperSource.Name = "cbo1PaperSource"
        Me.cbo1PaperSource.Size = New System.Drawing.Size(175, 21)
        Me.cbo1PaperSource.TabIndex = 36
        '
        'lbl1PaperSource
        '
        Me.lbl1PaperSource.AutoSize = True
        Me.lbl1PaperSource.Location = New System.Drawing.Point(10, 325)
        Me.lbl1PaperSource.Name = "lbl1PaperSource"
        Me.lbl1PaperSource.Size = New System.Drawing.Size(75, 13)
        Me.lbl1PaperSource.TabIndex = 35
        Me.lbl1PaperSource.Text = "Paper Source:"
        '
        'frmBankSetupWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 505)
        Me.Controls.Add(Me.panBBorder)
        Me.Controls.Add(Me.panMiddle)
        Me.Controls.Add(Me.panBottom)
        Me.Controls.Add(Me.panBanner)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBankSetupWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bank Setup Wizard"
        Me.panBanner.ResumeLayout(False)
        Me.panBanner.PerformLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panButton.ResumeLayout(False)
        Me.panBottom.ResumeLayout(False)
        Me.panMiddle.ResumeLayout(False)
        Me.pan4PrintLoc.ResumeLayout(False)
        Me.pan4PrintLoc.PerformLayout()
        Me.gbChequeLocation.ResumeLayout(False)
        Me.gbChequeLocation.PerformLayout()
        Me.panPreview.ResumeLayout(False)
        Me.picPaper.ResumeLayout(False)
        CType(Me.txtTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panNotes.ResumeLayout(False)
        Me.gbAlign.ResumeLayout(False)
        Me.gbOrientation.ResumeLayout(False)
        Me.gbOrientation.PerformLayout()
        CType(Me.picLandscape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPortrait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan1IntroInfo.ResumeLayout(False)
        Me.pan1IntroInfo.PerformLayout()
        Me.gbBanksDetail.ResumeLayout(False)
        Me.gbBanksDetail.PerformLayout()
        Me.pan3AdjustFields.ResumeLayout(False)
        Me.pan3AdjustFields.PerformLayout()
        Me.gbFont.ResumeLayout(False)
        Me.gbPrint.ResumeLayout(False)
        Me.gbChequeImage.ResumeLayout(False)
        Me.gbChequeImage.PerformLayout()
        Me.gbGridLine.ResumeLayout(False)
        Me.gbGridLine.PerformLayout()
        Me.panPrintPreview.ResumeLayout(False)
        Me.panBack.ResumeLayout(False)
        Me.panBack.PerformLayout()
        CType(Me.picCheque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panVRuler.ResumeLayout(False)
        CType(Me.picVRuler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panHRuler.ResumeLayout(False)
        CType(Me.picHRuler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan2Select.ResumeLayout(False)
        Me.pan2Select.PerformLayout()
        Me.gb2Manual.ResumeLayout(False)
        Me.gb2Manual.PerformLayout()
        Me.gbMeasurement.ResumeLayout(False)
        Me.gbMeasurement.PerformLayout()
        Me.gbChequeSize.ResumeLayout(False)
        Me.gbChequeSize.PerformLayout()
        CType(Me.txtChequeWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtChequeHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb2Template.ResumeLayout(False)
        Me.gb2Template.PerformLayout()
        Me.pan9Finish.ResumeLayout(False)
        Me.pan9Finish.PerformLayout()
        Me.pan5OtherSettings.ResumeLayout(False)
        Me.pan5OtherSettings.PerformLayout()
        Me.gbPrintSecurity.ResumeLayout(False)
        Me.gbPrintSecurity.PerformLayout()
        CType(Me.picSecCheque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
