<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.lblPass = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.panBBorder = New System.Windows.Forms.GroupBox
        Me.panBanner = New System.Windows.Forms.Panel
        Me.picPanImage = New System.Windows.Forms.PictureBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.picInformation = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.panBanner.SuspendLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(73, 85)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass.Size = New System.Drawing.Size(170, 20)
        Me.txtPass.TabIndex = 3
        '
        'lblPass
        '
        Me.lblPass.AutoSize = True
        Me.lblPass.Location = New System.Drawing.Point(11, 88)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.Size = New System.Drawing.Size(56, 13)
        Me.lblPass.TabIndex = 2
        Me.lblPass.Text = "Password:"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(86, 122)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(167, 122)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'panBBorder
        '
        Me.panBBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBBorder.Location = New System.Drawing.Point(0, 66)
        Me.panBBorder.Name = "panBBorder"
        Me.panBBorder.Size = New System.Drawing.Size(254, 2)
        Me.panBBorder.TabIndex = 8
        Me.panBBorder.TabStop = False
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
        Me.panBanner.Size = New System.Drawing.Size(254, 66)
        Me.panBanner.TabIndex = 7
        '
        'picPanImage
        '
        Me.picPanImage.Image = CType(resources.GetObject("picPanImage.Image"), System.Drawing.Image)
        Me.picPanImage.Location = New System.Drawing.Point(195, 11)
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
        Me.lblDescription.Size = New System.Drawing.Size(140, 13)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Please enter your password."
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
        Me.lblTitle.Size = New System.Drawing.Size(37, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Login"
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(254, 164)
        Me.ControlBox = False
        Me.Controls.Add(Me.panBBorder)
        Me.Controls.Add(Me.panBanner)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.lblPass)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ":: ezyCheque Lite Edition ::"
        Me.panBanner.ResumeLayout(False)
        Me.panBanner.PerformLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents lblPass As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents panBBorder As System.Windows.Forms.GroupBox
    Friend WithEvents panBanner As System.Windows.Forms.Panel
    Friend WithEvents picPanImage As System.Windows.Forms.PictureBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents picInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label

End Class
