Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.panBanner = New System.Windows.Forms.Panel
        Me.picPanImage = New System.Windows.Forms.PictureBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.picInformation = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.panBBorder = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnFinish = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.pan1Main = New System.Windows.Forms.Panel
        Me.lbl1MainDesc = New System.Windows.Forms.Label
        Me.lbl1MainTitle = New System.Windows.Forms.Label
        Me.pan3CoDetails = New System.Windows.Forms.Panel
        Me.lblCoDetailsTitle = New System.Windows.Forms.Label
        Me.panCoInfo = New System.Windows.Forms.Panel
        Me.lblCoAddress2 = New System.Windows.Forms.Label
        Me.txtCoAddress2 = New System.Windows.Forms.TextBox
        Me.txtCoPostcode = New System.Windows.Forms.TextBox
        Me.lblCoPostcode = New System.Windows.Forms.Label
        Me.lnkcalriLixContactUs = New System.Windows.Forms.LinkLabel
        Me.txtCoCity = New System.Windows.Forms.TextBox
        Me.lblCoCity = New System.Windows.Forms.Label
        Me.txtCoState = New System.Windows.Forms.TextBox
        Me.lblCoState = New System.Windows.Forms.Label
        Me.cboCoCountry = New System.Windows.Forms.ComboBox
        Me.lblCoCountry = New System.Windows.Forms.Label
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.lblLastName = New System.Windows.Forms.Label
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.lblCoInfoDisclaimer = New System.Windows.Forms.Label
        Me.lblCoInfoDesc = New System.Windows.Forms.Label
        Me.txtCoEmail = New System.Windows.Forms.TextBox
        Me.lblCoEmail = New System.Windows.Forms.Label
        Me.txtCoFax = New System.Windows.Forms.TextBox
        Me.lblCoFax = New System.Windows.Forms.Label
        Me.txtCoTel = New System.Windows.Forms.TextBox
        Me.lblCoTel = New System.Windows.Forms.Label
        Me.lblCoAddress1 = New System.Windows.Forms.Label
        Me.txtCoAddress1 = New System.Windows.Forms.TextBox
        Me.txtCoName = New System.Windows.Forms.TextBox
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.OpenFile_Logo = New System.Windows.Forms.OpenFileDialog
        Me.pan4NoBanks = New System.Windows.Forms.Panel
        Me.lblNoBanks = New System.Windows.Forms.Label
        Me.txtNoBanks = New System.Windows.Forms.NumericUpDown
        Me.lblBankNoDesc = New System.Windows.Forms.Label
        Me.pan5BankDetails = New System.Windows.Forms.Panel
        Me.lblChequeNoSample = New System.Windows.Forms.Label
        Me.txtChequeNo = New System.Windows.Forms.TextBox
        Me.lblChequeNo = New System.Windows.Forms.Label
        Me.txtAccNo = New System.Windows.Forms.TextBox
        Me.lblAccNo = New System.Windows.Forms.Label
        Me.lblBranchSample = New System.Windows.Forms.Label
        Me.lblBankCodeSample = New System.Windows.Forms.Label
        Me.lblBankNameSample = New System.Windows.Forms.Label
        Me.txtBranch = New System.Windows.Forms.TextBox
        Me.lblBranch = New System.Windows.Forms.Label
        Me.txtBankCode = New System.Windows.Forms.TextBox
        Me.lblBankCode = New System.Windows.Forms.Label
        Me.txtBankName = New System.Windows.Forms.TextBox
        Me.lblBankName = New System.Windows.Forms.Label
        Me.lblBankNo = New System.Windows.Forms.Label
        Me.lblPanBankDetailsDesc = New System.Windows.Forms.Label
        Me.pan6LoginInfo = New System.Windows.Forms.Panel
        Me.txtNewPass2 = New System.Windows.Forms.TextBox
        Me.lblNewPass2 = New System.Windows.Forms.Label
        Me.txtNewPass1 = New System.Windows.Forms.TextBox
        Me.lblNewPass1 = New System.Windows.Forms.Label
        Me.lblPanLoginInfoDesc = New System.Windows.Forms.Label
        Me.panSerialNo = New System.Windows.Forms.Panel
        Me.txtSoftwareID = New System.Windows.Forms.TextBox
        Me.lblSoftwareID = New System.Windows.Forms.Label
        Me.txtSerialNo = New System.Windows.Forms.TextBox
        Me.lblSerialNo = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.lblPanSerialNoDesc = New System.Windows.Forms.Label
        Me.panFinish = New System.Windows.Forms.Panel
        Me.lblFinalDesc = New System.Windows.Forms.Label
        Me.pan8Connect = New System.Windows.Forms.Panel
        Me.barConnect = New System.Windows.Forms.ProgressBar
        Me.txtConnectStatus = New System.Windows.Forms.TextBox
        Me.lblConnectDesc = New System.Windows.Forms.Label
        Me.lblConnectTitle = New System.Windows.Forms.Label
        Me.SaveFileXML = New System.Windows.Forms.SaveFileDialog
        Me.pan2Privacy = New System.Windows.Forms.Panel
        Me.richTxtPrivacy = New System.Windows.Forms.RichTextBox
        Me.chkPrivacy = New System.Windows.Forms.CheckBox
        Me.lblPrivacyDesc = New System.Windows.Forms.Label
        Me.lblPrivacyTitle = New System.Windows.Forms.Label
        Me.panBanner.SuspendLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan1Main.SuspendLayout()
        Me.pan3CoDetails.SuspendLayout()
        Me.panCoInfo.SuspendLayout()
        Me.pan4NoBanks.SuspendLayout()
        CType(Me.txtNoBanks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan5BankDetails.SuspendLayout()
        Me.pan6LoginInfo.SuspendLayout()
        Me.panSerialNo.SuspendLayout()
        Me.panFinish.SuspendLayout()
        Me.pan8Connect.SuspendLayout()
        Me.pan2Privacy.SuspendLayout()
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
        Me.panBanner.Size = New System.Drawing.Size(443, 66)
        Me.panBanner.TabIndex = 3
        '
        'picPanImage
        '
        Me.picPanImage.Image = CType(resources.GetObject("picPanImage.Image"), System.Drawing.Image)
        Me.picPanImage.Location = New System.Drawing.Point(385, 11)
        Me.picPanImage.Name = "picPanImage"
        Me.picPanImage.Size = New System.Drawing.Size(48, 48)
        Me.picPanImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPanImage.TabIndex = 5
        Me.picPanImage.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(49, 36)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(195, 13)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Welcome to the Getting Started Wizard"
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
        Me.lblTitle.Size = New System.Drawing.Size(137, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Getting Started Wizard"
        '
        'panBBorder
        '
        Me.panBBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBBorder.Location = New System.Drawing.Point(0, 66)
        Me.panBBorder.Name = "panBBorder"
        Me.panBBorder.Size = New System.Drawing.Size(443, 2)
        Me.panBBorder.TabIndex = 4
        Me.panBBorder.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(357, 399)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnFinish
        '
        Me.btnFinish.Location = New System.Drawing.Point(273, 399)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(75, 23)
        Me.btnFinish.TabIndex = 11
        Me.btnFinish.Text = "&Finish"
        Me.btnFinish.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(192, 399)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 10
        Me.btnNext.Text = "&Next >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(111, 399)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 23)
        Me.btnPrevious.TabIndex = 9
        Me.btnPrevious.Text = "< &Previous"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'pan1Main
        '
        Me.pan1Main.Controls.Add(Me.lbl1MainDesc)
        Me.pan1Main.Controls.Add(Me.lbl1MainTitle)
        Me.pan1Main.Location = New System.Drawing.Point(12, 72)
        Me.pan1Main.Name = "pan1Main"
        Me.pan1Main.Size = New System.Drawing.Size(421, 321)
        Me.pan1Main.TabIndex = 15
        Me.pan1Main.Visible = False
        '
        'lbl1MainDesc
        '
        Me.lbl1MainDesc.Location = New System.Drawing.Point(3, 43)
        Me.lbl1MainDesc.Name = "lbl1MainDesc"
        Me.lbl1MainDesc.Size = New System.Drawing.Size(415, 178)
        Me.lbl1MainDesc.TabIndex = 1
        Me.lbl1MainDesc.Text = resources.GetString("lbl1MainDesc.Text")
        '
        'lbl1MainTitle
        '
        Me.lbl1MainTitle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1MainTitle.Location = New System.Drawing.Point(3, 11)
        Me.lbl1MainTitle.Name = "lbl1MainTitle"
        Me.lbl1MainTitle.Size = New System.Drawing.Size(415, 29)
        Me.lbl1MainTitle.TabIndex = 0
        Me.lbl1MainTitle.Text = "Thank you for choosing calriLix ezyCheque Lite Edition 2!"
        '
        'pan3CoDetails
        '
        Me.pan3CoDetails.AutoScroll = True
        Me.pan3CoDetails.Controls.Add(Me.lblCoDetailsTitle)
        Me.pan3CoDetails.Controls.Add(Me.panCoInfo)
        Me.pan3CoDetails.Location = New System.Drawing.Point(12, 72)
        Me.pan3CoDetails.Name = "pan3CoDetails"
        Me.pan3CoDetails.Size = New System.Drawing.Size(421, 321)
        Me.pan3CoDetails.TabIndex = 16
        Me.pan3CoDetails.Visible = False
        '
        'lblCoDetailsTitle
        '
        Me.lblCoDetailsTitle.AutoSize = True
        Me.lblCoDetailsTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoDetailsTitle.Location = New System.Drawing.Point(3, 10)
        Me.lblCoDetailsTitle.Name = "lblCoDetailsTitle"
        Me.lblCoDetailsTitle.Size = New System.Drawing.Size(144, 14)
        Me.lblCoDetailsTitle.TabIndex = 37
        Me.lblCoDetailsTitle.Text = "Customer Information"
        '
        'panCoInfo
        '
        Me.panCoInfo.Controls.Add(Me.lblCoAddress2)
        Me.panCoInfo.Controls.Add(Me.txtCoAddress2)
        Me.panCoInfo.Controls.Add(Me.txtCoPostcode)
        Me.panCoInfo.Controls.Add(Me.lblCoPostcode)
        Me.panCoInfo.Controls.Add(Me.lnkcalriLixContactUs)
        Me.panCoInfo.Controls.Add(Me.txtCoCity)
        Me.panCoInfo.Controls.Add(Me.lblCoCity)
        Me.panCoInfo.Controls.Add(Me.txtCoState)
        Me.panCoInfo.Controls.Add(Me.lblCoState)
        Me.panCoInfo.Controls.Add(Me.cboCoCountry)
        Me.panCoInfo.Controls.Add(Me.lblCoCountry)
        Me.panCoInfo.Controls.Add(Me.txtLastName)
        Me.panCoInfo.Controls.Add(Me.lblLastName)
        Me.panCoInfo.Controls.Add(Me.txtFirstName)
        Me.panCoInfo.Controls.Add(Me.lblFirstName)
        Me.panCoInfo.Controls.Add(Me.lblCoInfoDisclaimer)
        Me.panCoInfo.Controls.Add(Me.lblCoInfoDesc)
        Me.panCoInfo.Controls.Add(Me.txtCoEmail)
        Me.panCoInfo.Controls.Add(Me.lblCoEmail)
        Me.panCoInfo.Controls.Add(Me.txtCoFax)
        Me.panCoInfo.Controls.Add(Me.lblCoFax)
        Me.panCoInfo.Controls.Add(Me.txtCoTel)
        Me.panCoInfo.Controls.Add(Me.lblCoTel)
        Me.panCoInfo.Controls.Add(Me.lblCoAddress1)
        Me.panCoInfo.Controls.Add(Me.txtCoAddress1)
        Me.panCoInfo.Controls.Add(Me.txtCoName)
        Me.panCoInfo.Controls.Add(Me.lblCompanyName)
        Me.panCoInfo.Location = New System.Drawing.Point(2, 25)
        Me.panCoInfo.Name = "panCoInfo"
        Me.panCoInfo.Size = New System.Drawing.Size(396, 462)
        Me.panCoInfo.TabIndex = 25
        '
        'lblCoAddress2
        '
        Me.lblCoAddress2.AutoSize = True
        Me.lblCoAddress2.Location = New System.Drawing.Point(1, 143)
        Me.lblCoAddress2.Name = "lblCoAddress2"
        Me.lblCoAddress2.Size = New System.Drawing.Size(91, 13)
        Me.lblCoAddress2.TabIndex = 53
        Me.lblCoAddress2.Text = "Street address 2:"
        '
        'txtCoAddress2
        '
        Me.txtCoAddress2.Location = New System.Drawing.Point(93, 140)
        Me.txtCoAddress2.MaxLength = 255
        Me.txtCoAddress2.Name = "txtCoAddress2"
        Me.txtCoAddress2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCoAddress2.Size = New System.Drawing.Size(265, 21)
        Me.txtCoAddress2.TabIndex = 30
        '
        'txtCoPostcode
        '
        Me.txtCoPostcode.Location = New System.Drawing.Point(93, 221)
        Me.txtCoPostcode.MaxLength = 255
        Me.txtCoPostcode.Name = "txtCoPostcode"
        Me.txtCoPostcode.Size = New System.Drawing.Size(265, 21)
        Me.txtCoPostcode.TabIndex = 33
        '
        'lblCoPostcode
        '
        Me.lblCoPostcode.AutoSize = True
        Me.lblCoPostcode.Location = New System.Drawing.Point(1, 223)
        Me.lblCoPostcode.Name = "lblCoPostcode"
        Me.lblCoPostcode.Size = New System.Drawing.Size(58, 13)
        Me.lblCoPostcode.TabIndex = 52
        Me.lblCoPostcode.Text = "Post code:"
        '
        'lnkcalriLixContactUs
        '
        Me.lnkcalriLixContactUs.AutoSize = True
        Me.lnkcalriLixContactUs.Location = New System.Drawing.Point(1, 436)
        Me.lnkcalriLixContactUs.Name = "lnkcalriLixContactUs"
        Me.lnkcalriLixContactUs.Size = New System.Drawing.Size(215, 13)
        Me.lnkcalriLixContactUs.TabIndex = 50
        Me.lnkcalriLixContactUs.TabStop = True
        Me.lnkcalriLixContactUs.Text = "http://www.vendor.example/contactus.php"
        '
        'txtCoCity
        '
        Me.txtCoCity.Location = New System.Drawing.Point(93, 167)
        Me.txtCoCity.MaxLength = 255
        Me.txtCoCity.Name = "txtCoCity"
        Me.txtCoCity.Size = New System.Drawing.Size(265, 21)
        Me.txtCoCity.TabIndex = 31
        '
        'lblCoCity
        '
        Me.lblCoCity.AutoSize = True
        Me.lblCoCity.Location = New System.Drawing.Point(1, 169)
        Me.lblCoCity.Name = "lblCoCity"
        Me.lblCoCity.Size = New System.Drawing.Size(30, 13)
        Me.lblCoCity.TabIndex = 49
        Me.lblCoCity.Text = "City:"
        '
        'txtCoState
        '
        Me.txtCoState.Location = New System.Drawing.Point(93, 194)
        Me.txtCoState.MaxLength = 255
        Me.txtCoState.Name = "txtCoState"
        Me.txtCoState.Size = New System.Drawing.Size(265, 21)
        Me.txtCoState.TabIndex = 32
        '
        'lblCoState
        '
        Me.lblCoState.AutoSize = True
        Me.lblCoState.Location = New System.Drawing.Point(1, 196)
        Me.lblCoState.Name = "lblCoState"
        Me.lblCoState.Size = New System.Drawing.Size(37, 13)
        Me.lblCoState.TabIndex = 47
        Me.lblCoState.Text = "State:"
        '
        'cboCoCountry
        '
        Me.cboCoCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCoCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCoCountry.FormattingEnabled = True
        Me.cboCoCountry.Location = New System.Drawing.Point(93, 248)
        Me.cboCoCountry.Name = "cboCoCountry"
        Me.cboCoCountry.Size = New System.Drawing.Size(265, 21)
        Me.cboCoCountry.TabIndex = 34
        '
        'lblCoCountry
        '
        Me.lblCoCountry.AutoSize = True
        Me.lblCoCountry.Location = New System.Drawing.Point(1, 251)
        Me.lblCoCountry.Name = "lblCoCountry"
        Me.lblCoCountry.Size = New System.Drawing.Size(50, 13)
        Me.lblCoCountry.TabIndex = 45
        Me.lblCoCountry.Text = "Country:"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(93, 59)
        Me.txtLastName.MaxLength = 255
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(265, 21)
        Me.txtLastName.TabIndex = 27
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = True
        Me.lblLastName.Location = New System.Drawing.Point(1, 62)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(60, 13)
        Me.lblLastName.TabIndex = 43
        Me.lblLastName.Text = "Last name:"
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(93, 32)
        Me.txtFirstName.MaxLength = 255
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(265, 21)
        Me.txtFirstName.TabIndex = 26
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.Location = New System.Drawing.Point(1, 36)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(61, 13)
        Me.lblFirstName.TabIndex = 41
        Me.lblFirstName.Text = "First name:"
        '
        'lblCoInfoDisclaimer
        '
        Me.lblCoInfoDisclaimer.Location = New System.Drawing.Point(1, 370)
        Me.lblCoInfoDisclaimer.Name = "lblCoInfoDisclaimer"
        Me.lblCoInfoDisclaimer.Size = New System.Drawing.Size(388, 85)
        Me.lblCoInfoDisclaimer.TabIndex = 40
        Me.lblCoInfoDisclaimer.Text = resources.GetString("lblCoInfoDisclaimer.Text")
        '
        'lblCoInfoDesc
        '
        Me.lblCoInfoDesc.AutoSize = True
        Me.lblCoInfoDesc.Location = New System.Drawing.Point(1, 10)
        Me.lblCoInfoDesc.Name = "lblCoInfoDesc"
        Me.lblCoInfoDesc.Size = New System.Drawing.Size(192, 13)
        Me.lblCoInfoDesc.TabIndex = 35
        Me.lblCoInfoDesc.Text = "Please enter your contact information:"
        '
        'txtCoEmail
        '
        Me.txtCoEmail.Location = New System.Drawing.Point(93, 329)
        Me.txtCoEmail.MaxLength = 255
        Me.txtCoEmail.Name = "txtCoEmail"
        Me.txtCoEmail.Size = New System.Drawing.Size(265, 21)
        Me.txtCoEmail.TabIndex = 37
        '
        'lblCoEmail
        '
        Me.lblCoEmail.AutoSize = True
        Me.lblCoEmail.Location = New System.Drawing.Point(1, 332)
        Me.lblCoEmail.Name = "lblCoEmail"
        Me.lblCoEmail.Size = New System.Drawing.Size(76, 13)
        Me.lblCoEmail.TabIndex = 33
        Me.lblCoEmail.Text = "Email address:"
        '
        'txtCoFax
        '
        Me.txtCoFax.Location = New System.Drawing.Point(93, 302)
        Me.txtCoFax.MaxLength = 255
        Me.txtCoFax.Name = "txtCoFax"
        Me.txtCoFax.Size = New System.Drawing.Size(265, 21)
        Me.txtCoFax.TabIndex = 36
        '
        'lblCoFax
        '
        Me.lblCoFax.AutoSize = True
        Me.lblCoFax.Location = New System.Drawing.Point(1, 305)
        Me.lblCoFax.Name = "lblCoFax"
        Me.lblCoFax.Size = New System.Drawing.Size(44, 13)
        Me.lblCoFax.TabIndex = 31
        Me.lblCoFax.Text = "Fax no:"
        '
        'txtCoTel
        '
        Me.txtCoTel.Location = New System.Drawing.Point(93, 275)
        Me.txtCoTel.MaxLength = 255
        Me.txtCoTel.Name = "txtCoTel"
        Me.txtCoTel.Size = New System.Drawing.Size(265, 21)
        Me.txtCoTel.TabIndex = 35
        '
        'lblCoTel
        '
        Me.lblCoTel.AutoSize = True
        Me.lblCoTel.Location = New System.Drawing.Point(1, 278)
        Me.lblCoTel.Name = "lblCoTel"
        Me.lblCoTel.Size = New System.Drawing.Size(76, 13)
        Me.lblCoTel.TabIndex = 29
        Me.lblCoTel.Text = "Telephone no:"
        '
        'lblCoAddress1
        '
        Me.lblCoAddress1.AutoSize = True
        Me.lblCoAddress1.Location = New System.Drawing.Point(1, 116)
        Me.lblCoAddress1.Name = "lblCoAddress1"
        Me.lblCoAddress1.Size = New System.Drawing.Size(91, 13)
        Me.lblCoAddress1.TabIndex = 28
        Me.lblCoAddress1.Text = "Street address 1:"
        '
        'txtCoAddress1
        '
        Me.txtCoAddress1.Location = New System.Drawing.Point(93, 113)
        Me.txtCoAddress1.MaxLength = 255
        Me.txtCoAddress1.Name = "txtCoAddress1"
        Me.txtCoAddress1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCoAddress1.Size = New System.Drawing.Size(265, 21)
        Me.txtCoAddress1.TabIndex = 29
        '
        'txtCoName
        '
        Me.txtCoName.Location = New System.Drawing.Point(93, 86)
        Me.txtCoName.MaxLength = 255
        Me.txtCoName.Name = "txtCoName"
        Me.txtCoName.Size = New System.Drawing.Size(265, 21)
        Me.txtCoName.TabIndex = 28
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.Location = New System.Drawing.Point(1, 89)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(85, 13)
        Me.lblCompanyName.TabIndex = 25
        Me.lblCompanyName.Text = "Company name:"
        '
        'OpenFile_Logo
        '
        Me.OpenFile_Logo.FileName = "OpenFileDialog1"
        '
        'pan4NoBanks
        '
        Me.pan4NoBanks.Controls.Add(Me.lblNoBanks)
        Me.pan4NoBanks.Controls.Add(Me.txtNoBanks)
        Me.pan4NoBanks.Controls.Add(Me.lblBankNoDesc)
        Me.pan4NoBanks.Location = New System.Drawing.Point(12, 72)
        Me.pan4NoBanks.Name = "pan4NoBanks"
        Me.pan4NoBanks.Size = New System.Drawing.Size(421, 321)
        Me.pan4NoBanks.TabIndex = 17
        Me.pan4NoBanks.Visible = False
        '
        'lblNoBanks
        '
        Me.lblNoBanks.AutoSize = True
        Me.lblNoBanks.Location = New System.Drawing.Point(95, 75)
        Me.lblNoBanks.Name = "lblNoBanks"
        Me.lblNoBanks.Size = New System.Drawing.Size(145, 13)
        Me.lblNoBanks.TabIndex = 2
        Me.lblNoBanks.Text = "Number of current accounts:"
        '
        'txtNoBanks
        '
        Me.txtNoBanks.Location = New System.Drawing.Point(244, 73)
        Me.txtNoBanks.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.txtNoBanks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtNoBanks.Name = "txtNoBanks"
        Me.txtNoBanks.Size = New System.Drawing.Size(48, 21)
        Me.txtNoBanks.TabIndex = 1
        Me.txtNoBanks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblBankNoDesc
        '
        Me.lblBankNoDesc.Location = New System.Drawing.Point(3, 11)
        Me.lblBankNoDesc.Name = "lblBankNoDesc"
        Me.lblBankNoDesc.Size = New System.Drawing.Size(415, 49)
        Me.lblBankNoDesc.TabIndex = 0
        Me.lblBankNoDesc.Text = resources.GetString("lblBankNoDesc.Text")
        '
        'pan5BankDetails
        '
        Me.pan5BankDetails.Controls.Add(Me.lblChequeNoSample)
        Me.pan5BankDetails.Controls.Add(Me.txtChequeNo)
        Me.pan5BankDetails.Controls.Add(Me.lblChequeNo)
        Me.pan5BankDetails.Controls.Add(Me.txtAccNo)
        Me.pan5BankDetails.Controls.Add(Me.lblAccNo)
        Me.pan5BankDetails.Controls.Add(Me.lblBranchSample)
        Me.pan5BankDetails.Controls.Add(Me.lblBankCodeSample)
        Me.pan5BankDetails.Controls.Add(Me.lblBankNameSample)
        Me.pan5BankDetails.Controls.Add(Me.txtBranch)
        Me.pan5BankDetails.Controls.Add(Me.lblBranch)
        Me.pan5BankDetails.Controls.Add(Me.txtBankCode)
        Me.pan5BankDetails.Controls.Add(Me.lblBankCode)
        Me.pan5BankDetails.Controls.Add(Me.txtBankName)
        Me.pan5BankDetails.Controls.Add(Me.lblBankName)
        Me.pan5BankDetails.Controls.Add(Me.lblBankNo)
        Me.pan5BankDetails.Controls.Add(Me.lblPanBankDetailsDesc)
        Me.pan5BankDetails.Location = New System.Drawing.Point(12, 72)
        Me.pan5BankDetails.Name = "pan5BankDetails"
        Me.pan5BankDetails.Size = New System.Drawing.Size(421, 321)
        Me.pan5BankDetails.TabIndex = 18
        Me.pan5BankDetails.Visible = False
        '
        'lblChequeNoSample
        '
        Me.lblChequeNoSample.AutoSize = True
        Me.lblChequeNoSample.Location = New System.Drawing.Point(116, 255)
        Me.lblChequeNoSample.Name = "lblChequeNoSample"
        Me.lblChequeNoSample.Size = New System.Drawing.Size(148, 13)
        Me.lblChequeNoSample.TabIndex = 15
        Me.lblChequeNoSample.Text = "(Latest used cheque number)"
        '
        'txtChequeNo
        '
        Me.txtChequeNo.Location = New System.Drawing.Point(113, 231)
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.Size = New System.Drawing.Size(247, 21)
        Me.txtChequeNo.TabIndex = 14
        '
        'lblChequeNo
        '
        Me.lblChequeNo.AutoSize = True
        Me.lblChequeNo.Location = New System.Drawing.Point(42, 235)
        Me.lblChequeNo.Name = "lblChequeNo"
        Me.lblChequeNo.Size = New System.Drawing.Size(63, 13)
        Me.lblChequeNo.TabIndex = 13
        Me.lblChequeNo.Text = "Cheque no:"
        '
        'txtAccNo
        '
        Me.txtAccNo.Location = New System.Drawing.Point(113, 204)
        Me.txtAccNo.Name = "txtAccNo"
        Me.txtAccNo.Size = New System.Drawing.Size(247, 21)
        Me.txtAccNo.TabIndex = 12
        '
        'lblAccNo
        '
        Me.lblAccNo.AutoSize = True
        Me.lblAccNo.Location = New System.Drawing.Point(42, 208)
        Me.lblAccNo.Name = "lblAccNo"
        Me.lblAccNo.Size = New System.Drawing.Size(65, 13)
        Me.lblAccNo.TabIndex = 11
        Me.lblAccNo.Text = "Account no:"
        '
        'lblBranchSample
        '
        Me.lblBranchSample.AutoSize = True
        Me.lblBranchSample.Location = New System.Drawing.Point(116, 186)
        Me.lblBranchSample.Name = "lblBranchSample"
        Me.lblBranchSample.Size = New System.Drawing.Size(106, 13)
        Me.lblBranchSample.TabIndex = 10
        Me.lblBranchSample.Text = "(Sample: Shah Alam)"
        '
        'lblBankCodeSample
        '
        Me.lblBankCodeSample.AutoSize = True
        Me.lblBankCodeSample.Location = New System.Drawing.Point(116, 144)
        Me.lblBankCodeSample.Name = "lblBankCodeSample"
        Me.lblBankCodeSample.Size = New System.Drawing.Size(76, 13)
        Me.lblBankCodeSample.TabIndex = 9
        Me.lblBankCodeSample.Text = "(Sample: MBB)"
        '
        'lblBankNameSample
        '
        Me.lblBankNameSample.AutoSize = True
        Me.lblBankNameSample.Location = New System.Drawing.Point(116, 102)
        Me.lblBankNameSample.Name = "lblBankNameSample"
        Me.lblBankNameSample.Size = New System.Drawing.Size(173, 13)
        Me.lblBankNameSample.TabIndex = 8
        Me.lblBankNameSample.Text = "(Sample: Malayan Banking Berhad)"
        '
        'txtBranch
        '
        Me.txtBranch.Location = New System.Drawing.Point(113, 162)
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(247, 21)
        Me.txtBranch.TabIndex = 7
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Location = New System.Drawing.Point(42, 165)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(44, 13)
        Me.lblBranch.TabIndex = 6
        Me.lblBranch.Text = "Branch:"
        '
        'txtBankCode
        '
        Me.txtBankCode.Location = New System.Drawing.Point(116, 120)
        Me.txtBankCode.Name = "txtBankCode"
        Me.txtBankCode.Size = New System.Drawing.Size(247, 21)
        Me.txtBankCode.TabIndex = 5
        '
        'lblBankCode
        '
        Me.lblBankCode.AutoSize = True
        Me.lblBankCode.Location = New System.Drawing.Point(42, 123)
        Me.lblBankCode.Name = "lblBankCode"
        Me.lblBankCode.Size = New System.Drawing.Size(60, 13)
        Me.lblBankCode.TabIndex = 4
        Me.lblBankCode.Text = "Bank code:"
        '
        'txtBankName
        '
        Me.txtBankName.Location = New System.Drawing.Point(116, 78)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(247, 21)
        Me.txtBankName.TabIndex = 3
        '
        'lblBankName
        '
        Me.lblBankName.AutoSize = True
        Me.lblBankName.Location = New System.Drawing.Point(42, 81)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(63, 13)
        Me.lblBankName.TabIndex = 2
        Me.lblBankName.Text = "Bank name:"
        '
        'lblBankNo
        '
        Me.lblBankNo.AutoSize = True
        Me.lblBankNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBankNo.Location = New System.Drawing.Point(42, 46)
        Me.lblBankNo.Name = "lblBankNo"
        Me.lblBankNo.Size = New System.Drawing.Size(90, 13)
        Me.lblBankNo.TabIndex = 1
        Me.lblBankNo.Text = "Bank no # of #"
        '
        'lblPanBankDetailsDesc
        '
        Me.lblPanBankDetailsDesc.Location = New System.Drawing.Point(3, 11)
        Me.lblPanBankDetailsDesc.Name = "lblPanBankDetailsDesc"
        Me.lblPanBankDetailsDesc.Size = New System.Drawing.Size(415, 29)
        Me.lblPanBankDetailsDesc.TabIndex = 0
        Me.lblPanBankDetailsDesc.Text = "Please enter bank account details."
        '
        'pan6LoginInfo
        '
        Me.pan6LoginInfo.Controls.Add(Me.txtNewPass2)
        Me.pan6LoginInfo.Controls.Add(Me.lblNewPass2)
        Me.pan6LoginInfo.Controls.Add(Me.txtNewPass1)
        Me.pan6LoginInfo.Controls.Add(Me.lblNewPass1)
        Me.pan6LoginInfo.Controls.Add(Me.lblPanLoginInfoDesc)
        Me.pan6LoginInfo.Location = New System.Drawing.Point(12, 72)
        Me.pan6LoginInfo.Name = "pan6LoginInfo"
        Me.pan6LoginInfo.Size = New System.Drawing.Size(421, 321)
        Me.pan6LoginInfo.TabIndex = 19
        Me.pan6LoginInfo.Visible = False
        '
        'txtNewPass2
        '
        Me.txtNewPass2.Location = New System.Drawing.Point(171, 109)
        Me.txtNewPass2.MaxLength = 10
        Me.txtNewPass2.Name = "txtNewPass2"
        Me.txtNewPass2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPass2.Size = New System.Drawing.Size(207, 21)
        Me.txtNewPass2.TabIndex = 13
        '
        'lblNewPass2
        '
        Me.lblNewPass2.AutoSize = True
        Me.lblNewPass2.Location = New System.Drawing.Point(41, 110)
        Me.lblNewPass2.Name = "lblNewPass2"
        Me.lblNewPass2.Size = New System.Drawing.Size(103, 13)
        Me.lblNewPass2.TabIndex = 12
        Me.lblNewPass2.Text = "Re-enter password:"
        '
        'txtNewPass1
        '
        Me.txtNewPass1.Location = New System.Drawing.Point(171, 82)
        Me.txtNewPass1.MaxLength = 10
        Me.txtNewPass1.Name = "txtNewPass1"
        Me.txtNewPass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPass1.Size = New System.Drawing.Size(207, 21)
        Me.txtNewPass1.TabIndex = 11
        '
        'lblNewPass1
        '
        Me.lblNewPass1.AutoSize = True
        Me.lblNewPass1.Location = New System.Drawing.Point(41, 83)
        Me.lblNewPass1.Name = "lblNewPass1"
        Me.lblNewPass1.Size = New System.Drawing.Size(57, 13)
        Me.lblNewPass1.TabIndex = 10
        Me.lblNewPass1.Text = "Password:"
        '
        'lblPanLoginInfoDesc
        '
        Me.lblPanLoginInfoDesc.Location = New System.Drawing.Point(3, 11)
        Me.lblPanLoginInfoDesc.Name = "lblPanLoginInfoDesc"
        Me.lblPanLoginInfoDesc.Size = New System.Drawing.Size(415, 59)
        Me.lblPanLoginInfoDesc.TabIndex = 0
        Me.lblPanLoginInfoDesc.Text = "Please enter user login password." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can change" & _
            " the password in Options after this wizard. Leaving the password blank will dis" & _
            "able login password."
        '
        'panSerialNo
        '
        Me.panSerialNo.Controls.Add(Me.txtSoftwareID)
        Me.panSerialNo.Controls.Add(Me.lblSoftwareID)
        Me.panSerialNo.Controls.Add(Me.txtSerialNo)
        Me.panSerialNo.Controls.Add(Me.lblSerialNo)
        Me.panSerialNo.Controls.Add(Me.txtName)
        Me.panSerialNo.Controls.Add(Me.lblName)
        Me.panSerialNo.Controls.Add(Me.lblPanSerialNoDesc)
        Me.panSerialNo.Location = New System.Drawing.Point(12, 72)
        Me.panSerialNo.Name = "panSerialNo"
        Me.panSerialNo.Size = New System.Drawing.Size(421, 321)
        Me.panSerialNo.TabIndex = 21
        Me.panSerialNo.Visible = False
        '
        'txtSoftwareID
        '
        Me.txtSoftwareID.Location = New System.Drawing.Point(143, 86)
        Me.txtSoftwareID.Name = "txtSoftwareID"
        Me.txtSoftwareID.ReadOnly = True
        Me.txtSoftwareID.Size = New System.Drawing.Size(205, 21)
        Me.txtSoftwareID.TabIndex = 5
        '
        'lblSoftwareID
        '
        Me.lblSoftwareID.AutoSize = True
        Me.lblSoftwareID.Location = New System.Drawing.Point(73, 89)
        Me.lblSoftwareID.Name = "lblSoftwareID"
        Me.lblSoftwareID.Size = New System.Drawing.Size(69, 13)
        Me.lblSoftwareID.TabIndex = 4
        Me.lblSoftwareID.Text = "Software ID:"
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Location = New System.Drawing.Point(143, 156)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Size = New System.Drawing.Size(205, 21)
        Me.txtSerialNo.TabIndex = 3
        '
        'lblSerialNo
        '
        Me.lblSerialNo.AutoSize = True
        Me.lblSerialNo.Location = New System.Drawing.Point(47, 159)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.Size = New System.Drawing.Size(95, 13)
        Me.lblSerialNo.TabIndex = 3
        Me.lblSerialNo.Text = "Registration code:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(143, 129)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(205, 21)
        Me.txtName.TabIndex = 2
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(104, 132)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "Name:"
        '
        'lblPanSerialNoDesc
        '
        Me.lblPanSerialNoDesc.Location = New System.Drawing.Point(3, 11)
        Me.lblPanSerialNoDesc.Name = "lblPanSerialNoDesc"
        Me.lblPanSerialNoDesc.Size = New System.Drawing.Size(415, 62)
        Me.lblPanSerialNoDesc.TabIndex = 0
        Me.lblPanSerialNoDesc.Text = "Please enter your name and the registration code provided to you by your distribu" & _
            "tor."
        '
        'panFinish
        '
        Me.panFinish.Controls.Add(Me.lblFinalDesc)
        Me.panFinish.Location = New System.Drawing.Point(12, 72)
        Me.panFinish.Name = "panFinish"
        Me.panFinish.Size = New System.Drawing.Size(421, 321)
        Me.panFinish.TabIndex = 22
        Me.panFinish.Visible = False
        '
        'lblFinalDesc
        '
        Me.lblFinalDesc.Location = New System.Drawing.Point(3, 11)
        Me.lblFinalDesc.Name = "lblFinalDesc"
        Me.lblFinalDesc.Size = New System.Drawing.Size(415, 62)
        Me.lblFinalDesc.TabIndex = 0
        Me.lblFinalDesc.Text = "You had successfully registered this software and had completed the Getting Start" & _
            "ed Wizard." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click Finish to start using ezyC" & _
            "heque Lite Edition."
        '
        'pan8Connect
        '
        Me.pan8Connect.Controls.Add(Me.barConnect)
        Me.pan8Connect.Controls.Add(Me.txtConnectStatus)
        Me.pan8Connect.Controls.Add(Me.lblConnectDesc)
        Me.pan8Connect.Controls.Add(Me.lblConnectTitle)
        Me.pan8Connect.Location = New System.Drawing.Point(12, 72)
        Me.pan8Connect.Name = "pan8Connect"
        Me.pan8Connect.Size = New System.Drawing.Size(421, 321)
        Me.pan8Connect.TabIndex = 26
        Me.pan8Connect.Visible = False
        '
        'barConnect
        '
        Me.barConnect.Location = New System.Drawing.Point(6, 35)
        Me.barConnect.MarqueeAnimationSpeed = 25
        Me.barConnect.Name = "barConnect"
        Me.barConnect.Size = New System.Drawing.Size(412, 12)
        Me.barConnect.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.barConnect.TabIndex = 3
        '
        'txtConnectStatus
        '
        Me.txtConnectStatus.Location = New System.Drawing.Point(6, 280)
        Me.txtConnectStatus.Name = "txtConnectStatus"
        Me.txtConnectStatus.Size = New System.Drawing.Size(396, 21)
        Me.txtConnectStatus.TabIndex = 2
        Me.txtConnectStatus.Visible = False
        '
        'lblConnectDesc
        '
        Me.lblConnectDesc.Location = New System.Drawing.Point(3, 53)
        Me.lblConnectDesc.Name = "lblConnectDesc"
        Me.lblConnectDesc.Size = New System.Drawing.Size(415, 206)
        Me.lblConnectDesc.TabIndex = 1
        Me.lblConnectDesc.Text = "Connecting to calriLix server..."
        '
        'lblConnectTitle
        '
        Me.lblConnectTitle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectTitle.Location = New System.Drawing.Point(3, 11)
        Me.lblConnectTitle.Name = "lblConnectTitle"
        Me.lblConnectTitle.Size = New System.Drawing.Size(415, 29)
        Me.lblConnectTitle.TabIndex = 0
        Me.lblConnectTitle.Text = "Submitting Registration Details"
        '
        'pan2Privacy
        '
        Me.pan2Privacy.Controls.Add(Me.richTxtPrivacy)
        Me.pan2Privacy.Controls.Add(Me.chkPrivacy)
        Me.pan2Privacy.Controls.Add(Me.lblPrivacyDesc)
        Me.pan2Privacy.Controls.Add(Me.lblPrivacyTitle)
        Me.pan2Privacy.Location = New System.Drawing.Point(12, 72)
        Me.pan2Privacy.Name = "pan2Privacy"
        Me.pan2Privacy.Size = New System.Drawing.Size(421, 321)
        Me.pan2Privacy.TabIndex = 27
        Me.pan2Privacy.Visible = False
        '
        'richTxtPrivacy
        '
        Me.richTxtPrivacy.BackColor = System.Drawing.Color.White
        Me.richTxtPrivacy.Location = New System.Drawing.Point(6, 83)
        Me.richTxtPrivacy.Name = "richTxtPrivacy"
        Me.richTxtPrivacy.ReadOnly = True
        Me.richTxtPrivacy.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.richTxtPrivacy.Size = New System.Drawing.Size(412, 185)
        Me.richTxtPrivacy.TabIndex = 3
        Me.richTxtPrivacy.Text = ""
        '
        'chkPrivacy
        '
        Me.chkPrivacy.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkPrivacy.Location = New System.Drawing.Point(6, 273)
        Me.chkPrivacy.Name = "chkPrivacy"
        Me.chkPrivacy.Size = New System.Drawing.Size(396, 47)
        Me.chkPrivacy.TabIndex = 2
        Me.chkPrivacy.Text = "I have read the calriLix Privacy Policy and agree to the use, processing and stora" & _
            "ge of my personal data in accordance with the policy (including cross-border tra" & _
            "nsfer as described in the policy)."
        Me.chkPrivacy.UseVisualStyleBackColor = True
        '
        'lblPrivacyDesc
        '
        Me.lblPrivacyDesc.Location = New System.Drawing.Point(3, 35)
        Me.lblPrivacyDesc.Name = "lblPrivacyDesc"
        Me.lblPrivacyDesc.Size = New System.Drawing.Size(415, 46)
        Me.lblPrivacyDesc.TabIndex = 1
        Me.lblPrivacyDesc.Text = resources.GetString("lblPrivacyDesc.Text")
        '
        'lblPrivacyTitle
        '
        Me.lblPrivacyTitle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivacyTitle.Location = New System.Drawing.Point(3, 11)
        Me.lblPrivacyTitle.Name = "lblPrivacyTitle"
        Me.lblPrivacyTitle.Size = New System.Drawing.Size(415, 29)
        Me.lblPrivacyTitle.TabIndex = 0
        Me.lblPrivacyTitle.Text = "calriLix Privacy Policy"
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 434)
        Me.Controls.Add(Me.pan3CoDetails)
        Me.Controls.Add(Me.pan5BankDetails)
        Me.Controls.Add(Me.pan4NoBanks)
        Me.Controls.Add(Me.pan6LoginInfo)
        Me.Controls.Add(Me.pan2Privacy)
        Me.Controls.Add(Me.pan1Main)
        Me.Controls.Add(Me.pan8Connect)
        Me.Controls.Add(Me.panFinish)
        Me.Controls.Add(Me.panSerialNo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnFinish)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.panBBorder)
        Me.Controls.Add(Me.panBanner)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStart"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ezyCheque Lite Edition - Getting Started Wizard"
        Me.panBanner.ResumeLayout(False)
        Me.panBanner.PerformLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan1Main.ResumeLayout(False)
        Me.pan3CoDetails.ResumeLayout(False)
        Me.pan3CoDetails.PerformLayout()
        Me.panCoInfo.ResumeLayout(False)
        Me.panCoInfo.PerformLayout()
        Me.pan4NoBanks.ResumeLayout(False)
        Me.pan4NoBanks.PerformLayout()
        CType(Me.txtNoBanks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan5BankDetails.ResumeLayout(False)
        Me.pan5BankDetails.PerformLayout()
        Me.pan6LoginInfo.ResumeLayout(False)
        Me.pan6LoginInfo.PerformLayout()
        Me.panSerialNo.ResumeLayout(False)
        Me.panSerialNo.PerformLayout()
        Me.panFinish.ResumeLayout(False)
        Me.pan8Connect.ResumeLayout(False)
        Me.pan8Connect.PerformLayout()
        Me.pan2Privacy.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
