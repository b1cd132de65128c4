<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.LBNav = New System.Windows.Forms.ListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.panBBorder = New System.Windows.Forms.GroupBox
        Me.panGeneral = New System.Windows.Forms.Panel
        Me.btnDefault = New System.Windows.Forms.Button
        Me.gbMeasurement = New System.Windows.Forms.GroupBox
        Me.radioInches = New System.Windows.Forms.RadioButton
        Me.radioCM = New System.Windows.Forms.RadioButton
        Me.gbDateFormat = New System.Windows.Forms.GroupBox
        Me.lblDateFormatSample = New System.Windows.Forms.Label
        Me.lblDateFormatDesc = New System.Windows.Forms.Label
        Me.cboDateFormat = New System.Windows.Forms.ComboBox
        Me.panWriteCheque = New System.Windows.Forms.Panel
        Me.chkAlertUser = New System.Windows.Forms.CheckBox
        Me.chkClearFields = New System.Windows.Forms.CheckBox
        Me.chkShowRecipientUpdate = New System.Windows.Forms.CheckBox
        Me.chkEnableChequeNo = New System.Windows.Forms.CheckBox
        Me.panCompanyDetails = New System.Windows.Forms.Panel
        Me.panCoInfo = New System.Windows.Forms.Panel
        Me.lblCoAddress2 = New System.Windows.Forms.Label
        Me.lblNoLogo = New System.Windows.Forms.Label
        Me.txtCoAddress2 = New System.Windows.Forms.TextBox
        Me.btnDeleteLogo = New System.Windows.Forms.Button
        Me.txtCoPostcode = New System.Windows.Forms.TextBox
        Me.btnChangeLogo = New System.Windows.Forms.Button
        Me.lblCoPostcode = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblCoLogo = New System.Windows.Forms.Label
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
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.panUser = New System.Windows.Forms.Panel
        Me.gbLogin = New System.Windows.Forms.GroupBox
        Me.btnChangePass = New System.Windows.Forms.Button
        Me.txtNewPass2 = New System.Windows.Forms.TextBox
        Me.lblNewPass2 = New System.Windows.Forms.Label
        Me.txtNewPass1 = New System.Windows.Forms.TextBox
        Me.lblNewPass1 = New System.Windows.Forms.Label
        Me.txtOldPass = New System.Windows.Forms.TextBox
        Me.lblOldPass = New System.Windows.Forms.Label
        Me.panAbout = New System.Windows.Forms.Panel
        Me.LinkContact = New System.Windows.Forms.LinkLabel
        Me.lnkEzyCheque = New System.Windows.Forms.LinkLabel
        Me.lblNotice = New System.Windows.Forms.Label
        Me.gbLineAbout = New System.Windows.Forms.GroupBox
        Me.lblLicenseSerial = New System.Windows.Forms.Label
        Me.lblLicenseName = New System.Windows.Forms.Label
        Me.lblLicense = New System.Windows.Forms.Label
        Me.lblCopyRight = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.picAbout = New System.Windows.Forms.PictureBox
        Me.PrintWarranty = New System.Drawing.Printing.PrintDocument
        Me.BuyNowTimer = New System.Windows.Forms.Timer(Me.components)
        Me.panGeneral.SuspendLayout()
        Me.gbMeasurement.SuspendLayout()
        Me.gbDateFormat.SuspendLayout()
        Me.panWriteCheque.SuspendLayout()
        Me.panCompanyDetails.SuspendLayout()
        Me.panCoInfo.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panUser.SuspendLayout()
        Me.gbLogin.SuspendLayout()
        Me.panAbout.SuspendLayout()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBNav
        '
        Me.LBNav.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBNav.FormattingEnabled = True
        Me.LBNav.Location = New System.Drawing.Point(5, 5)
        Me.LBNav.Name = "LBNav"
        Me.LBNav.Size = New System.Drawing.Size(161, 277)
        Me.LBNav.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(376, 288)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(457, 288)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'panBBorder
        '
        Me.panBBorder.Location = New System.Drawing.Point(180, 280)
        Me.panBBorder.Name = "panBBorder"
        Me.panBBorder.Size = New System.Drawing.Size(350, 2)
        Me.panBBorder.TabIndex = 3
        Me.panBBorder.TabStop = False
        '
        'panGeneral
        '
        Me.panGeneral.Controls.Add(Me.btnDefault)
        Me.panGeneral.Controls.Add(Me.gbMeasurement)
        Me.panGeneral.Controls.Add(Me.gbDateFormat)
        Me.panGeneral.Location = New System.Drawing.Point(180, 5)
        Me.panGeneral.Name = "panGeneral"
        Me.panGeneral.Size = New System.Drawing.Size(352, 269)
        Me.panGeneral.TabIndex = 4
        Me.panGeneral.Visible = False
        '
        'btnDefault
        '
        Me.btnDefault.Location = New System.Drawing.Point(258, 243)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(94, 23)
        Me.btnDefault.TabIndex = 4
        Me.btnDefault.Text = "Set Default"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'gbMeasurement
        '
        Me.gbMeasurement.Controls.Add(Me.radioInches)
        Me.gbMeasurement.Controls.Add(Me.radioCM)
        Me.gbMeasurement.Location = New System.Drawing.Point(0, 88)
        Me.gbMeasurement.Name = "gbMeasurement"
        Me.gbMeasurement.Size = New System.Drawing.Size(352, 71)
        Me.gbMeasurement.TabIndex = 3
        Me.gbMeasurement.TabStop = False
        Me.gbMeasurement.Text = "Mesurement unit in"
        '
        'radioInches
        '
        Me.radioInches.AutoSize = True
        Me.radioInches.Location = New System.Drawing.Point(12, 43)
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
        Me.radioCM.Location = New System.Drawing.Point(12, 20)
        Me.radioCM.Name = "radioCM"
        Me.radioCM.Size = New System.Drawing.Size(109, 17)
        Me.radioCM.TabIndex = 0
        Me.radioCM.TabStop = True
        Me.radioCM.Text = "Centimeters (CM)"
        Me.radioCM.UseVisualStyleBackColor = True
        '
        'gbDateFormat
        '
        Me.gbDateFormat.Controls.Add(Me.lblDateFormatSample)
        Me.gbDateFormat.Controls.Add(Me.lblDateFormatDesc)
        Me.gbDateFormat.Controls.Add(Me.cboDateFormat)
        Me.gbDateFormat.Location = New System.Drawing.Point(0, 0)
        Me.gbDateFormat.Name = "gbDateFormat"
        Me.gbDateFormat.Size = New System.Drawing.Size(352, 76)
        Me.gbDateFormat.TabIndex = 0
        Me.gbDateFormat.TabStop = False
        Me.gbDateFormat.Text = "Date format"
        '
        'lblDateFormatSample
        '
        Me.lblDateFormatSample.AutoSize = True
        Me.lblDateFormatSample.Location = New System.Drawing.Point(139, 23)
        Me.lblDateFormatSample.Name = "lblDateFormatSample"
        Me.lblDateFormatSample.Size = New System.Drawing.Size(48, 13)
        Me.lblDateFormatSample.TabIndex = 2
        Me.lblDateFormatSample.Text = "Sample: "
        '
        'lblDateFormatDesc
        '
        Me.lblDateFormatDesc.AutoSize = True
        Me.lblDateFormatDesc.Location = New System.Drawing.Point(9, 49)
        Me.lblDateFormatDesc.Name = "lblDateFormatDesc"
        Me.lblDateFormatDesc.Size = New System.Drawing.Size(225, 13)
        Me.lblDateFormatDesc.TabIndex = 1
        Me.lblDateFormatDesc.Text = "Description: [d] - day, [M] - month, [y] - year"
        '
        'cboDateFormat
        '
        Me.cboDateFormat.FormattingEnabled = True
        Me.cboDateFormat.Location = New System.Drawing.Point(12, 20)
        Me.cboDateFormat.Name = "cboDateFormat"
        Me.cboDateFormat.Size = New System.Drawing.Size(121, 21)
        Me.cboDateFormat.TabIndex = 0
        '
        'panWriteCheque
        '
        Me.panWriteCheque.Controls.Add(Me.chkAlertUser)
        Me.panWriteCheque.Controls.Add(Me.chkClearFields)
        Me.panWriteCheque.Controls.Add(Me.chkShowRecipientUpdate)
        Me.panWriteCheque.Controls.Add(Me.chkEnableChequeNo)
        Me.panWriteCheque.Location = New System.Drawing.Point(180, 5)
        Me.panWriteCheque.Name = "panWriteCheque"
        Me.panWriteCheque.Size = New System.Drawing.Size(352, 269)
        Me.panWriteCheque.TabIndex = 5
        Me.panWriteCheque.Visible = False
        '
        'chkAlertUser
        '
        Me.chkAlertUser.AutoSize = True
        Me.chkAlertUser.Location = New System.Drawing.Point(0, 60)
        Me.chkAlertUser.Name = "chkAlertUser"
        Me.chkAlertUser.Size = New System.Drawing.Size(218, 17)
        Me.chkAlertUser.TabIndex = 4
        Me.chkAlertUser.Text = "Alert user if the 'Pay To' field is not filled"
        Me.chkAlertUser.UseVisualStyleBackColor = True
        '
        'chkClearFields
        '
        Me.chkClearFields.AutoSize = True
        Me.chkClearFields.Location = New System.Drawing.Point(0, 40)
        Me.chkClearFields.Name = "chkClearFields"
        Me.chkClearFields.Size = New System.Drawing.Size(131, 17)
        Me.chkClearFields.TabIndex = 3
        Me.chkClearFields.Text = "Clear fields after print"
        Me.chkClearFields.UseVisualStyleBackColor = True
        '
        'chkShowRecipientUpdate
        '
        Me.chkShowRecipientUpdate.AutoSize = True
        Me.chkShowRecipientUpdate.Location = New System.Drawing.Point(0, 20)
        Me.chkShowRecipientUpdate.Name = "chkShowRecipientUpdate"
        Me.chkShowRecipientUpdate.Size = New System.Drawing.Size(301, 17)
        Me.chkShowRecipientUpdate.TabIndex = 2
        Me.chkShowRecipientUpdate.Text = "Show recipient update when new recipient name is added"
        Me.chkShowRecipientUpdate.UseVisualStyleBackColor = True
        '
        'chkEnableChequeNo
        '
        Me.chkEnableChequeNo.AutoSize = True
        Me.chkEnableChequeNo.Location = New System.Drawing.Point(0, 0)
        Me.chkEnableChequeNo.Name = "chkEnableChequeNo"
        Me.chkEnableChequeNo.Size = New System.Drawing.Size(199, 17)
        Me.chkEnableChequeNo.TabIndex = 1
        Me.chkEnableChequeNo.Text = "Allow editing of cheque number field"
        Me.chkEnableChequeNo.UseVisualStyleBackColor = True
        '
        'panCompanyDetails
        '
        Me.panCompanyDetails.AutoScroll = True
        Me.panCompanyDetails.Controls.Add(Me.panCoInfo)
        Me.panCompanyDetails.Location = New System.Drawing.Point(180, 5)
        Me.panCompanyDetails.Name = "panCompanyDetails"
        Me.panCompanyDetails.Size = New System.Drawing.Size(352, 269)
        Me.panCompanyDetails.TabIndex = 7
        Me.panCompanyDetails.Visible = False
        '
        'panCoInfo
        '
        Me.panCoInfo.Controls.Add(Me.lblCoAddress2)
        Me.panCoInfo.Controls.Add(Me.lblNoLogo)
        Me.panCoInfo.Controls.Add(Me.txtCoAddress2)
        Me.panCoInfo.Controls.Add(Me.btnDeleteLogo)
        Me.panCoInfo.Controls.Add(Me.txtCoPostcode)
        Me.panCoInfo.Controls.Add(Me.btnChangeLogo)
        Me.panCoInfo.Controls.Add(Me.lblCoPostcode)
        Me.panCoInfo.Controls.Add(Me.picLogo)
        Me.panCoInfo.Controls.Add(Me.lblCoLogo)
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
        Me.panCoInfo.Location = New System.Drawing.Point(3, 9)
        Me.panCoInfo.Name = "panCoInfo"
        Me.panCoInfo.Size = New System.Drawing.Size(328, 399)
        Me.panCoInfo.TabIndex = 26
        '
        'lblCoAddress2
        '
        Me.lblCoAddress2.AutoSize = True
        Me.lblCoAddress2.Location = New System.Drawing.Point(1, 111)
        Me.lblCoAddress2.Name = "lblCoAddress2"
        Me.lblCoAddress2.Size = New System.Drawing.Size(91, 13)
        Me.lblCoAddress2.TabIndex = 53
        Me.lblCoAddress2.Text = "Street address 2:"
        '
        'lblNoLogo
        '
        Me.lblNoLogo.Location = New System.Drawing.Point(97, 328)
        Me.lblNoLogo.Name = "lblNoLogo"
        Me.lblNoLogo.Size = New System.Drawing.Size(48, 47)
        Me.lblNoLogo.TabIndex = 14
        Me.lblNoLogo.Text = "No Logo"
        Me.lblNoLogo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNoLogo.Visible = False
        '
        'txtCoAddress2
        '
        Me.txtCoAddress2.Location = New System.Drawing.Point(93, 108)
        Me.txtCoAddress2.MaxLength = 255
        Me.txtCoAddress2.Name = "txtCoAddress2"
        Me.txtCoAddress2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCoAddress2.Size = New System.Drawing.Size(231, 21)
        Me.txtCoAddress2.TabIndex = 30
        '
        'btnDeleteLogo
        '
        Me.btnDeleteLogo.Location = New System.Drawing.Point(230, 350)
        Me.btnDeleteLogo.Name = "btnDeleteLogo"
        Me.btnDeleteLogo.Size = New System.Drawing.Size(94, 23)
        Me.btnDeleteLogo.TabIndex = 13
        Me.btnDeleteLogo.Text = "Delete Logo"
        Me.btnDeleteLogo.UseVisualStyleBackColor = True
        '
        'txtCoPostcode
        '
        Me.txtCoPostcode.Location = New System.Drawing.Point(93, 189)
        Me.txtCoPostcode.MaxLength = 255
        Me.txtCoPostcode.Name = "txtCoPostcode"
        Me.txtCoPostcode.Size = New System.Drawing.Size(231, 21)
        Me.txtCoPostcode.TabIndex = 33
        '
        'btnChangeLogo
        '
        Me.btnChangeLogo.Location = New System.Drawing.Point(230, 324)
        Me.btnChangeLogo.Name = "btnChangeLogo"
        Me.btnChangeLogo.Size = New System.Drawing.Size(94, 23)
        Me.btnChangeLogo.TabIndex = 12
        Me.btnChangeLogo.Text = "Change Logo"
        Me.btnChangeLogo.UseVisualStyleBackColor = True
        '
        'lblCoPostcode
        '
        Me.lblCoPostcode.AutoSize = True
        Me.lblCoPostcode.Location = New System.Drawing.Point(1, 191)
        Me.lblCoPostcode.Name = "lblCoPostcode"
        Me.lblCoPostcode.Size = New System.Drawing.Size(58, 13)
        Me.lblCoPostcode.TabIndex = 52
        Me.lblCoPostcode.Text = "Post code:"
        '
        'picLogo
        '
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogo.Location = New System.Drawing.Point(94, 325)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(54, 54)
        Me.picLogo.TabIndex = 11
        Me.picLogo.TabStop = False
        '
        'lblCoLogo
        '
        Me.lblCoLogo.AutoSize = True
        Me.lblCoLogo.Location = New System.Drawing.Point(3, 328)
        Me.lblCoLogo.Name = "lblCoLogo"
        Me.lblCoLogo.Size = New System.Drawing.Size(79, 13)
        Me.lblCoLogo.TabIndex = 10
        Me.lblCoLogo.Text = "Company logo:"
        '
        'txtCoCity
        '
        Me.txtCoCity.Location = New System.Drawing.Point(93, 135)
        Me.txtCoCity.MaxLength = 255
        Me.txtCoCity.Name = "txtCoCity"
        Me.txtCoCity.Size = New System.Drawing.Size(231, 21)
        Me.txtCoCity.TabIndex = 31
        '
        'lblCoCity
        '
        Me.lblCoCity.AutoSize = True
        Me.lblCoCity.Location = New System.Drawing.Point(1, 137)
        Me.lblCoCity.Name = "lblCoCity"
        Me.lblCoCity.Size = New System.Drawing.Size(30, 13)
        Me.lblCoCity.TabIndex = 49
        Me.lblCoCity.Text = "City:"
        '
        'txtCoState
        '
        Me.txtCoState.Location = New System.Drawing.Point(93, 162)
        Me.txtCoState.MaxLength = 255
        Me.txtCoState.Name = "txtCoState"
        Me.txtCoState.Size = New System.Drawing.Size(231, 21)
        Me.txtCoState.TabIndex = 32
        '
        'lblCoState
        '
        Me.lblCoState.AutoSize = True
        Me.lblCoState.Location = New System.Drawing.Point(1, 164)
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
        Me.cboCoCountry.Location = New System.Drawing.Point(93, 216)
        Me.cboCoCountry.Name = "cboCoCountry"
        Me.cboCoCountry.Size = New System.Drawing.Size(231, 21)
        Me.cboCoCountry.TabIndex = 34
        '
        'lblCoCountry
        '
        Me.lblCoCountry.AutoSize = True
        Me.lblCoCountry.Location = New System.Drawing.Point(1, 219)
        Me.lblCoCountry.Name = "lblCoCountry"
        Me.lblCoCountry.Size = New System.Drawing.Size(50, 13)
        Me.lblCoCountry.TabIndex = 45
        Me.lblCoCountry.Text = "Country:"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(93, 27)
        Me.txtLastName.MaxLength = 255
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(231, 21)
        Me.txtLastName.TabIndex = 27
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = True
        Me.lblLastName.Location = New System.Drawing.Point(1, 30)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(60, 13)
        Me.lblLastName.TabIndex = 43
        Me.lblLastName.Text = "Last name:"
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(93, 0)
        Me.txtFirstName.MaxLength = 255
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(231, 21)
        Me.txtFirstName.TabIndex = 26
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.Location = New System.Drawing.Point(1, 4)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(61, 13)
        Me.lblFirstName.TabIndex = 41
        Me.lblFirstName.Text = "First name:"
        '
        'txtCoEmail
        '
        Me.txtCoEmail.Location = New System.Drawing.Point(93, 297)
        Me.txtCoEmail.MaxLength = 255
        Me.txtCoEmail.Name = "txtCoEmail"
        Me.txtCoEmail.Size = New System.Drawing.Size(231, 21)
        Me.txtCoEmail.TabIndex = 37
        '
        'lblCoEmail
        '
        Me.lblCoEmail.AutoSize = True
        Me.lblCoEmail.Location = New System.Drawing.Point(1, 300)
        Me.lblCoEmail.Name = "lblCoEmail"
        Me.lblCoEmail.Size = New System.Drawing.Size(76, 13)
        Me.lblCoEmail.TabIndex = 33
        Me.lblCoEmail.Text = "Email address:"
        '
        'txtCoFax
        '
        Me.txtCoFax.Location = New System.Drawing.Point(93, 270)
        Me.txtCoFax.MaxLength = 255
        Me.txtCoFax.Name = "txtCoFax"
        Me.txtCoFax.Size = New System.Drawing.Size(231, 21)
        Me.txtCoFax.TabIndex = 36
        '
        'lblCoFax
        '
        Me.lblCoFax.AutoSize = True
        Me.lblCoFax.Location = New System.Drawing.Point(1, 273)
        Me.lblCoFax.Name = "lblCoFax"
        Me.lblCoFax.Size = New System.Drawing.Size(44, 13)
        Me.lblCoFax.TabIndex = 31
        Me.lblCoFax.Text = "Fax no:"
        '
        'txtCoTel
        '
        Me.txtCoTel.Location = New System.Drawing.Point(93, 243)
        Me.txtCoTel.MaxLength = 255
        Me.txtCoTel.Name = "txtCoTel"
        Me.txtCoTel.Size = New System.Drawing.Size(231, 21)
        Me.txtCoTel.TabIndex = 35
        '
        'lblCoTel
        '
        Me.lblCoTel.AutoSize = True
        Me.lblCoTel.Location = New System.Drawing.Point(1, 246)
        Me.lblCoTel.Name = "lblCoTel"
        Me.lblCoTel.Size = New System.Drawing.Size(76, 13)
        Me.lblCoTel.TabIndex = 29
        Me.lblCoTel.Text = "Telephone no:"
        '
        'lblCoAddress1
        '
        Me.lblCoAddress1.AutoSize = True
        Me.lblCoAddress1.Location = New System.Drawing.Point(1, 84)
        Me.lblCoAddress1.Name = "lblCoAddress1"
        Me.lblCoAddress1.Size = New System.Drawing.Size(91, 13)
        Me.lblCoAddress1.TabIndex = 28
        Me.lblCoAddress1.Text = "Street address 1:"
        '
        'txtCoAddress1
        '
        Me.txtCoAddress1.Location = New System.Drawing.Point(93, 81)
        Me.txtCoAddress1.MaxLength = 255
        Me.txtCoAddress1.Name = "txtCoAddress1"
        Me.txtCoAddress1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCoAddress1.Size = New System.Drawing.Size(231, 21)
        Me.txtCoAddress1.TabIndex = 29
        '
        'txtCoName
        '
        Me.txtCoName.Location = New System.Drawing.Point(93, 54)
        Me.txtCoName.MaxLength = 255
        Me.txtCoName.Name = "txtCoName"
        Me.txtCoName.Size = New System.Drawing.Size(231, 21)
        Me.txtCoName.TabIndex = 28
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.Location = New System.Drawing.Point(1, 57)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(85, 13)
        Me.lblCompanyName.TabIndex = 25
        Me.lblCompanyName.Text = "Company name:"
        '
        'OpenFile
        '
        Me.OpenFile.FileName = "OpenFileDialog1"
        '
        'panUser
        '
        Me.panUser.Controls.Add(Me.gbLogin)
        Me.panUser.Location = New System.Drawing.Point(180, 5)
        Me.panUser.Name = "panUser"
        Me.panUser.Size = New System.Drawing.Size(352, 269)
        Me.panUser.TabIndex = 8
        Me.panUser.Visible = False
        '
        'gbLogin
        '
        Me.gbLogin.Controls.Add(Me.btnChangePass)
        Me.gbLogin.Controls.Add(Me.txtNewPass2)
        Me.gbLogin.Controls.Add(Me.lblNewPass2)
        Me.gbLogin.Controls.Add(Me.txtNewPass1)
        Me.gbLogin.Controls.Add(Me.lblNewPass1)
        Me.gbLogin.Controls.Add(Me.txtOldPass)
        Me.gbLogin.Controls.Add(Me.lblOldPass)
        Me.gbLogin.Location = New System.Drawing.Point(0, 0)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(352, 132)
        Me.gbLogin.TabIndex = 0
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Change Login password"
        '
        'btnChangePass
        '
        Me.btnChangePass.Location = New System.Drawing.Point(244, 100)
        Me.btnChangePass.Name = "btnChangePass"
        Me.btnChangePass.Size = New System.Drawing.Size(102, 23)
        Me.btnChangePass.TabIndex = 8
        Me.btnChangePass.Text = "Change Password"
        Me.btnChangePass.UseVisualStyleBackColor = True
        '
        'txtNewPass2
        '
        Me.txtNewPass2.Location = New System.Drawing.Point(139, 73)
        Me.txtNewPass2.MaxLength = 10
        Me.txtNewPass2.Name = "txtNewPass2"
        Me.txtNewPass2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPass2.Size = New System.Drawing.Size(207, 21)
        Me.txtNewPass2.TabIndex = 7
        '
        'lblNewPass2
        '
        Me.lblNewPass2.AutoSize = True
        Me.lblNewPass2.Location = New System.Drawing.Point(9, 74)
        Me.lblNewPass2.Name = "lblNewPass2"
        Me.lblNewPass2.Size = New System.Drawing.Size(118, 13)
        Me.lblNewPass2.TabIndex = 6
        Me.lblNewPass2.Text = "Retype new password:"
        '
        'txtNewPass1
        '
        Me.txtNewPass1.Location = New System.Drawing.Point(139, 46)
        Me.txtNewPass1.MaxLength = 10
        Me.txtNewPass1.Name = "txtNewPass1"
        Me.txtNewPass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPass1.Size = New System.Drawing.Size(207, 21)
        Me.txtNewPass1.TabIndex = 5
        '
        'lblNewPass1
        '
        Me.lblNewPass1.AutoSize = True
        Me.lblNewPass1.Location = New System.Drawing.Point(9, 47)
        Me.lblNewPass1.Name = "lblNewPass1"
        Me.lblNewPass1.Size = New System.Drawing.Size(81, 13)
        Me.lblNewPass1.TabIndex = 4
        Me.lblNewPass1.Text = "New password:"
        '
        'txtOldPass
        '
        Me.txtOldPass.Location = New System.Drawing.Point(139, 19)
        Me.txtOldPass.MaxLength = 10
        Me.txtOldPass.Name = "txtOldPass"
        Me.txtOldPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPass.Size = New System.Drawing.Size(207, 21)
        Me.txtOldPass.TabIndex = 3
        '
        'lblOldPass
        '
        Me.lblOldPass.AutoSize = True
        Me.lblOldPass.Location = New System.Drawing.Point(9, 20)
        Me.lblOldPass.Name = "lblOldPass"
        Me.lblOldPass.Size = New System.Drawing.Size(97, 13)
        Me.lblOldPass.TabIndex = 2
        Me.lblOldPass.Text = "Current password:"
        '
        'panAbout
        '
        Me.panAbout.Controls.Add(Me.LinkContact)
        Me.panAbout.Controls.Add(Me.lnkEzyCheque)
        Me.panAbout.Controls.Add(Me.lblNotice)
        Me.panAbout.Controls.Add(Me.gbLineAbout)
        Me.panAbout.Controls.Add(Me.lblLicenseSerial)
        Me.panAbout.Controls.Add(Me.lblLicenseName)
        Me.panAbout.Controls.Add(Me.lblLicense)
        Me.panAbout.Controls.Add(Me.lblCopyRight)
        Me.panAbout.Controls.Add(Me.lblVersion)
        Me.panAbout.Controls.Add(Me.lblTitle)
        Me.panAbout.Controls.Add(Me.picAbout)
        Me.panAbout.Location = New System.Drawing.Point(180, 5)
        Me.panAbout.Name = "panAbout"
        Me.panAbout.Size = New System.Drawing.Size(352, 269)
        Me.panAbout.TabIndex = 9
        Me.panAbout.Visible = False
        '
        'LinkContact
        '
        Me.LinkContact.AutoSize = True
        Me.LinkContact.Location = New System.Drawing.Point(74, 112)
        Me.LinkContact.Name = "LinkContact"
        Me.LinkContact.Size = New System.Drawing.Size(166, 13)
        Me.LinkContact.TabIndex = 11
        Me.LinkContact.TabStop = True
        Me.LinkContact.Text = "Click here for contact information"
        '
        'lnkEzyCheque
        '
        Me.lnkEzyCheque.AutoSize = True
        Me.lnkEzyCheque.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkEzyCheque.Location = New System.Drawing.Point(75, 230)
        Me.lnkEzyCheque.Name = "lnkEzyCheque"
        Me.lnkEzyCheque.Size = New System.Drawing.Size(110, 13)
        Me.lnkEzyCheque.TabIndex = 9
        Me.lnkEzyCheque.TabStop = True
        Me.lnkEzyCheque.Text = "www.cheque-vendor.example"
        Me.lnkEzyCheque.Visible = False
        '
        'lblNotice
        '
        Me.lblNotice.Location = New System.Drawing.Point(75, 139)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(274, 87)
        Me.lblNotice.TabIndex = 8
        Me.lblNotice.Text = resources.GetString("lblNotice.Text")
        '
        'gbLineAbout
        '
        Me.gbLineAbout.Location = New System.Drawing.Point(77, 131)
        Me.gbLineAbout.Name = "gbLineAbout"
        Me.gbLineAbout.Size = New System.Drawing.Size(270, 2)
        Me.gbLineAbout.TabIndex = 7
        Me.gbLineAbout.TabStop = False
        '
        'lblLicenseSerial
        '
        Me.lblLicenseSerial.AutoSize = True
        Me.lblLicenseSerial.Location = New System.Drawing.Point(74, 112)
        Me.lblLicenseSerial.Name = "lblLicenseSerial"
        Me.lblLicenseSerial.Size = New System.Drawing.Size(38, 13)
        Me.lblLicenseSerial.TabIndex = 6
        Me.lblLicenseSerial.Text = "Label1"
        '
        'lblLicenseName
        '
        Me.lblLicenseName.AutoSize = True
        Me.lblLicenseName.Location = New System.Drawing.Point(74, 95)
        Me.lblLicenseName.Name = "lblLicenseName"
        Me.lblLicenseName.Size = New System.Drawing.Size(38, 13)
        Me.lblLicenseName.TabIndex = 5
        Me.lblLicenseName.Text = "Label1"
        '
        'lblLicense
        '
        Me.lblLicense.AutoSize = True
        Me.lblLicense.Location = New System.Drawing.Point(74, 77)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(134, 13)
        Me.lblLicense.TabIndex = 4
        Me.lblLicense.Text = "This product is licensed to:"
        '
        'lblCopyRight
        '
        Me.lblCopyRight.AutoSize = True
        Me.lblCopyRight.Location = New System.Drawing.Point(74, 34)
        Me.lblCopyRight.Name = "lblCopyRight"
        Me.lblCopyRight.Size = New System.Drawing.Size(210, 26)
        Me.lblCopyRight.TabIndex = 3
        Me.lblCopyRight.Text = "Copyright (C) 2006-2012 iSqure Solutions." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All rights reserved."
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(74, 17)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(38, 13)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "Label1"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(74, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(38, 13)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Label1"
        '
        'picAbout
        '
        Me.picAbout.Image = CType(resources.GetObject("picAbout.Image"), System.Drawing.Image)
        Me.picAbout.Location = New System.Drawing.Point(3, 0)
        Me.picAbout.Name = "picAbout"
        Me.picAbout.Size = New System.Drawing.Size(68, 68)
        Me.picAbout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAbout.TabIndex = 0
        Me.picAbout.TabStop = False
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 323)
        Me.Controls.Add(Me.panAbout)
        Me.Controls.Add(Me.panCompanyDetails)
        Me.Controls.Add(Me.panWriteCheque)
        Me.Controls.Add(Me.panGeneral)
        Me.Controls.Add(Me.panUser)
        Me.Controls.Add(Me.panBBorder)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LBNav)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Options"
        Me.panGeneral.ResumeLayout(False)
        Me.gbMeasurement.ResumeLayout(False)
        Me.gbMeasurement.PerformLayout()
        Me.gbDateFormat.ResumeLayout(False)
        Me.gbDateFormat.PerformLayout()
        Me.panWriteCheque.ResumeLayout(False)
        Me.panWriteCheque.PerformLayout()
        Me.panCompanyDetails.ResumeLayout(False)
        Me.panCoInfo.ResumeLayout(False)
        Me.panCoInfo.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panUser.ResumeLayout(False)
        Me.gbLogin.ResumeLayout(False)
        Me.gbLogin.PerformLayout()
        Me.panAbout.ResumeLayout(False)
        Me.panAbout.PerformLayout()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBNav As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents panBBorder As System.Windows.Forms.GroupBox
    Friend WithEvents panGeneral As System.Windows.Forms.Panel
    Friend WithEvents gbDateFormat As System.Windows.Forms.GroupBox
    Friend WithEvents cboDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblDateFormatSample As System.Windows.Forms.Label
    Friend WithEvents lblDateFormatDesc As System.Windows.Forms.Label
    Friend WithEvents gbMeasurement As System.Windows.Forms.GroupBox
    Friend WithEvents radioInches As System.Windows.Forms.RadioButton
    Friend WithEvents radioCM As System.Windows.Forms.RadioButton
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents panWriteCheque As System.Windows.Forms.Panel
    Friend WithEvents chkShowRecipientUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableChequeNo As System.Windows.Forms.CheckBox
    Friend WithEvents panCompanyDetails As System.Windows.Forms.Panel
    Friend WithEvents lblCoLogo As System.Windows.Forms.Label
    Friend WithEvents btnDeleteLogo As System.Windows.Forms.Button
    Friend WithEvents btnChangeLogo As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblNoLogo As System.Windows.Forms.Label
    Friend WithEvents panUser As System.Windows.Forms.Panel
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents txtNewPass1 As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPass1 As System.Windows.Forms.Label
    Friend WithEvents txtOldPass As System.Windows.Forms.TextBox
    Friend WithEvents lblOldPass As System.Windows.Forms.Label
    Friend WithEvents txtNewPass2 As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPass2 As System.Windows.Forms.Label
    Friend WithEvents btnChangePass As System.Windows.Forms.Button
    Friend WithEvents panAbout As System.Windows.Forms.Panel
    Friend WithEvents picAbout As System.Windows.Forms.PictureBox
    Friend WithEvents lblCopyRight As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblLicense As System.Windows.Forms.Label
    Friend WithEvents lnkEzyCheque As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNotice As System.Windows.Forms.Label
    Friend WithEvents gbLineAbout As System.Windows.Forms.GroupBox
    Friend WithEvents lblLicenseSerial As System.Windows.Forms.Label
    Friend WithEvents lblLicenseName As System.Windows.Forms.Label
    Friend WithEvents PrintWarranty As System.Drawing.Printing.PrintDocument
    Friend WithEvents chkClearFields As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlertUser As System.Windows.Forms.CheckBox
    Friend WithEvents panCoInfo As System.Windows.Forms.Panel
    Friend WithEvents lblCoAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtCoAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoPostcode As System.Windows.Forms.TextBox
    Friend WithEvents lblCoPostcode As System.Windows.Forms.Label
    Friend WithEvents txtCoCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCoCity As System.Windows.Forms.Label
    Friend WithEvents txtCoState As System.Windows.Forms.TextBox
    Friend WithEvents lblCoState As System.Windows.Forms.Label
    Friend WithEvents cboCoCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblCoCountry As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txtCoEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblCoEmail As System.Windows.Forms.Label
    Friend WithEvents txtCoFax As System.Windows.Forms.TextBox
    Friend WithEvents lblCoFax As System.Windows.Forms.Label
    Friend WithEvents txtCoTel As System.Windows.Forms.TextBox
    Friend WithEvents lblCoTel As System.Windows.Forms.Label
    Friend WithEvents lblCoAddress1 As System.Windows.Forms.Label
    Friend WithEvents txtCoAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoName As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents LinkContact As System.Windows.Forms.LinkLabel
    Friend WithEvents BuyNowTimer As System.Windows.Forms.Timer

End Class
