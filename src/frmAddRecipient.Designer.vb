<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddRecipient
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddRecipient))
        Me.panBanner = New System.Windows.Forms.Panel()
        Me.picPanImage2 = New System.Windows.Forms.PictureBox()
        Me.picPanImage = New System.Windows.Forms.PictureBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.picInformation = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.panBBorder = New System.Windows.Forms.GroupBox()
        Me.gbRecipient = New System.Windows.Forms.GroupBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.txtZipCode = New System.Windows.Forms.TextBox()
        Me.lblZipCode = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkShowUpdate = New System.Windows.Forms.CheckBox()
        Me.panBanner.SuspendLayout()
        CType(Me.picPanImage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRecipient.SuspendLayout()
        Me.SuspendLayout()
        '
        'panBanner
        '
        Me.panBanner.BackColor = System.Drawing.Color.White
        Me.panBanner.Controls.Add(Me.picPanImage2)
        Me.panBanner.Controls.Add(Me.picPanImage)
        Me.panBanner.Controls.Add(Me.lblDescription)
        Me.panBanner.Controls.Add(Me.picInformation)
        Me.panBanner.Controls.Add(Me.lblTitle)
        Me.panBanner.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBanner.Location = New System.Drawing.Point(0, 0)
        Me.panBanner.Name = "panBanner"
        Me.panBanner.Size = New System.Drawing.Size(367, 66)
        Me.panBanner.TabIndex = 2
        '
        'picPanImage2
        '
        Me.picPanImage2.Image = CType(resources.GetObject("picPanImage2.Image"), System.Drawing.Image)
        Me.picPanImage2.Location = New System.Drawing.Point(308, 11)
        Me.picPanImage2.Name = "picPanImage2"
        Me.picPanImage2.Size = New System.Drawing.Size(48, 48)
        Me.picPanImage2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPanImage2.TabIndex = 6
        Me.picPanImage2.TabStop = False
        Me.picPanImage2.Visible = False
        '
        'picPanImage
        '
        Me.picPanImage.Image = CType(resources.GetObject("picPanImage.Image"), System.Drawing.Image)
        Me.picPanImage.Location = New System.Drawing.Point(308, 11)
        Me.picPanImage.Name = "picPanImage"
        Me.picPanImage.Size = New System.Drawing.Size(48, 48)
        Me.picPanImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPanImage.TabIndex = 5
        Me.picPanImage.TabStop = False
        Me.picPanImage.Visible = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(49, 36)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(111, 13)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Update recipient data"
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
        Me.lblTitle.Size = New System.Drawing.Size(104, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Update Recipient"
        '
        'panBBorder
        '
        Me.panBBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBBorder.Location = New System.Drawing.Point(0, 66)
        Me.panBBorder.Name = "panBBorder"
        Me.panBBorder.Size = New System.Drawing.Size(367, 2)
        Me.panBBorder.TabIndex = 3
        Me.panBBorder.TabStop = False
        '
        'gbRecipient
        '
        Me.gbRecipient.Controls.Add(Me.txtEmail)
        Me.gbRecipient.Controls.Add(Me.lblEmail)
        Me.gbRecipient.Controls.Add(Me.txtFax)
        Me.gbRecipient.Controls.Add(Me.lblFax)
        Me.gbRecipient.Controls.Add(Me.txtPhone)
        Me.gbRecipient.Controls.Add(Me.lblPhone)
        Me.gbRecipient.Controls.Add(Me.txtCountry)
        Me.gbRecipient.Controls.Add(Me.lblCountry)
        Me.gbRecipient.Controls.Add(Me.txtZipCode)
        Me.gbRecipient.Controls.Add(Me.lblZipCode)
        Me.gbRecipient.Controls.Add(Me.txtState)
        Me.gbRecipient.Controls.Add(Me.lblState)
        Me.gbRecipient.Controls.Add(Me.txtCity)
        Me.gbRecipient.Controls.Add(Me.lblCity)
        Me.gbRecipient.Controls.Add(Me.txtAddress)
        Me.gbRecipient.Controls.Add(Me.lblAddress)
        Me.gbRecipient.Controls.Add(Me.txtName)
        Me.gbRecipient.Controls.Add(Me.lblName)
        Me.gbRecipient.Location = New System.Drawing.Point(12, 68)
        Me.gbRecipient.Name = "gbRecipient"
        Me.gbRecipient.Size = New System.Drawing.Size(344, 316)
        Me.gbRecipient.TabIndex = 4
        Me.gbRecipient.TabStop = False
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(101, 283)
        Me.txtEmail.MaxLength = 255
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(230, 21)
        Me.txtEmail.TabIndex = 17
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(10, 286)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(81, 13)
        Me.lblEmail.TabIndex = 16
        Me.lblEmail.Text = "E-mail Address:"
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(101, 256)
        Me.txtFax.MaxLength = 50
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(230, 21)
        Me.txtFax.TabIndex = 15
        '
        'lblFax
        '
        Me.lblFax.AutoSize = True
        Me.lblFax.Location = New System.Drawing.Point(10, 259)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(29, 13)
        Me.lblFax.TabIndex = 14
        Me.lblFax.Text = "Fax:"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(101, 229)
        Me.txtPhone.MaxLength = 50
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(230, 21)
        Me.txtPhone.TabIndex = 13
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.Location = New System.Drawing.Point(10, 232)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(41, 13)
        Me.lblPhone.TabIndex = 12
        Me.lblPhone.Text = "Phone:"
        '
        'txtCountry
        '
        Me.txtCountry.Location = New System.Drawing.Point(101, 196)
        Me.txtCountry.MaxLength = 255
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(230, 21)
        Me.txtCountry.TabIndex = 11
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.Location = New System.Drawing.Point(10, 199)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(87, 13)
        Me.lblCountry.TabIndex = 10
        Me.lblCountry.Text = "Country/Region:"
        '
        'txtZipCode
        '
        Me.txtZipCode.Location = New System.Drawing.Point(101, 169)
        Me.txtZipCode.MaxLength = 255
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Size = New System.Drawing.Size(230, 21)
        Me.txtZipCode.TabIndex = 9
        '
        'lblZipCode
        '
        Me.lblZipCode.AutoSize = True
        Me.lblZipCode.Location = New System.Drawing.Point(10, 172)
        Me.lblZipCode.Name = "lblZipCode"
        Me.lblZipCode.Size = New System.Drawing.Size(53, 13)
        Me.lblZipCode.TabIndex = 8
        Me.lblZipCode.Text = "Zip Code:"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(101, 143)
        Me.txtState.MaxLength = 255
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(230, 21)
        Me.txtState.TabIndex = 7
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(10, 146)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(82, 13)
        Me.lblState.TabIndex = 6
        Me.lblState.Text = "State/Province:"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(101, 116)
        Me.txtCity.MaxLength = 255
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(230, 21)
        Me.txtCity.TabIndex = 5
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(10, 120)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(30, 13)
        Me.lblCity.TabIndex = 4
        Me.lblCity.Text = "City:"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(101, 44)
        Me.txtAddress.MaxLength = 255
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress.Size = New System.Drawing.Size(230, 66)
        Me.txtAddress.TabIndex = 3
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(10, 47)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(83, 13)
        Me.lblAddress.TabIndex = 2
        Me.lblAddress.Text = "Street Address:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(101, 17)
        Me.txtName.MaxLength = 255
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(231, 21)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(10, 20)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(200, 411)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(281, 411)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkShowUpdate
        '
        Me.chkShowUpdate.AutoSize = True
        Me.chkShowUpdate.Location = New System.Drawing.Point(15, 392)
        Me.chkShowUpdate.Name = "chkShowUpdate"
        Me.chkShowUpdate.Size = New System.Drawing.Size(172, 17)
        Me.chkShowUpdate.TabIndex = 7
        Me.chkShowUpdate.Text = "Show this update in the future"
        Me.chkShowUpdate.UseVisualStyleBackColor = True
        '
        'frmAddRecipient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 446)
        Me.Controls.Add(Me.chkShowUpdate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.gbRecipient)
        Me.Controls.Add(Me.panBBorder)
        Me.Controls.Add(Me.panBanner)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddRecipient"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ezyCheque: Update Recipient"
        Me.panBanner.ResumeLayout(False)
        Me.panBanner.PerformLayout()
        CType(Me.picPanImage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRecipient.ResumeLayout(False)
        Me.gbRecipient.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panBanner As System.Windows.Forms.Panel
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents picInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents panBBorder As System.Windows.Forms.GroupBox
    Friend WithEvents gbRecipient As System.Windows.Forms.GroupBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents txtZipCode As System.Windows.Forms.TextBox
    Friend WithEvents lblZipCode As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents chkShowUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents picPanImage As System.Windows.Forms.PictureBox
    Friend WithEvents picPanImage2 As System.Windows.Forms.PictureBox
End Class
