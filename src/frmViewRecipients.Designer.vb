<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewRecipients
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewRecipients))
        Me.panBanner = New System.Windows.Forms.Panel
        Me.picPanImage = New System.Windows.Forms.PictureBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.picInformation = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.panBBorder = New System.Windows.Forms.GroupBox
        Me.lvRecipients = New System.Windows.Forms.ListView
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.panBanner.SuspendLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.panBanner.Size = New System.Drawing.Size(517, 66)
        Me.panBanner.TabIndex = 3
        '
        'picPanImage
        '
        Me.picPanImage.Image = CType(resources.GetObject("picPanImage.Image"), System.Drawing.Image)
        Me.picPanImage.Location = New System.Drawing.Point(457, 10)
        Me.picPanImage.Name = "picPanImage"
        Me.picPanImage.Size = New System.Drawing.Size(48, 48)
        Me.picPanImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPanImage.TabIndex = 4
        Me.picPanImage.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(49, 36)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(98, 13)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "View recipient data"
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
        Me.lblTitle.Size = New System.Drawing.Size(95, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "View Recipients"
        '
        'panBBorder
        '
        Me.panBBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBBorder.Location = New System.Drawing.Point(0, 66)
        Me.panBBorder.Name = "panBBorder"
        Me.panBBorder.Size = New System.Drawing.Size(517, 2)
        Me.panBBorder.TabIndex = 4
        Me.panBBorder.TabStop = False
        '
        'lvRecipients
        '
        Me.lvRecipients.FullRowSelect = True
        Me.lvRecipients.GridLines = True
        Me.lvRecipients.Location = New System.Drawing.Point(12, 74)
        Me.lvRecipients.Name = "lvRecipients"
        Me.lvRecipients.Size = New System.Drawing.Size(493, 343)
        Me.lvRecipients.TabIndex = 5
        Me.lvRecipients.UseCompatibleStateImageBehavior = False
        Me.lvRecipients.View = System.Windows.Forms.View.Details
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(430, 423)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(12, 423)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 7
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(93, 423)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 8
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(174, 423)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'frmViewRecipients
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 451)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lvRecipients)
        Me.Controls.Add(Me.panBBorder)
        Me.Controls.Add(Me.panBanner)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmViewRecipients"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ezyCheque: View Recipients"
        Me.panBanner.ResumeLayout(False)
        Me.panBanner.PerformLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panBanner As System.Windows.Forms.Panel
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents picInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents panBBorder As System.Windows.Forms.GroupBox
    Friend WithEvents lvRecipients As System.Windows.Forms.ListView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents picPanImage As System.Windows.Forms.PictureBox
End Class
