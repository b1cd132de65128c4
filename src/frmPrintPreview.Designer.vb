Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintPreview))
        Me.panBanner = New System.Windows.Forms.Panel()
        Me.picPanImage = New System.Windows.Forms.PictureBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.picInformation = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.panBBorder = New System.Windows.Forms.GroupBox()
        Me.panPrintPreview = New System.Windows.Forms.Panel()
        Me.panBack = New System.Windows.Forms.Panel()
        Me.lblTemp = New System.Windows.Forms.Label()
        Me.picCheque = New System.Windows.Forms.PictureBox()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.gbPrintSetting = New System.Windows.Forms.GroupBox()
        Me.cboPaperSource = New System.Windows.Forms.ComboBox()
        Me.lblPaperSource = New System.Windows.Forms.Label()
        Me.chkPrintPayee = New System.Windows.Forms.CheckBox()
        Me.chkPrintWord = New System.Windows.Forms.CheckBox()
        Me.gbCase = New System.Windows.Forms.GroupBox()
        Me.chkPayeeNameCase = New System.Windows.Forms.CheckBox()
        Me.radioProper = New System.Windows.Forms.RadioButton()
        Me.radioUpper = New System.Windows.Forms.RadioButton()
        Me.gbOrientation = New System.Windows.Forms.GroupBox()
        Me.picLandscape = New System.Windows.Forms.PictureBox()
        Me.picPortrait = New System.Windows.Forms.PictureBox()
        Me.cboPrinterName = New System.Windows.Forms.ComboBox()
        Me.lblPrinterName = New System.Windows.Forms.Label()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.cboLanguage = New System.Windows.Forms.ComboBox()
        Me.PrintCheque = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.panBanner.SuspendLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panPrintPreview.SuspendLayout()
        Me.panBack.SuspendLayout()
        CType(Me.picCheque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPrintSetting.SuspendLayout()
        Me.gbCase.SuspendLayout()
        Me.gbOrientation.SuspendLayout()
        CType(Me.picLandscape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPortrait, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.panBanner.TabIndex = 1
        '
        'picPanImage
        '
        Me.picPanImage.Image = CType(resources.GetObject("picPanImage.Image"), System.Drawing.Image)
        Me.picPanImage.Location = New System.Drawing.Point(731, 11)
        Me.picPanImage.Name = "picPanImage"
        Me.picPanImage.Size = New System.Drawing.Size(48, 48)
        Me.picPanImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPanImage.TabIndex = 7
        Me.picPanImage.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(49, 36)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(129, 13)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Print cheque priview here"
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
        Me.lblTitle.Size = New System.Drawing.Size(82, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Print Preview"
        '
        'panBBorder
        '
        Me.panBBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBBorder.Location = New System.Drawing.Point(0, 66)
        Me.panBBorder.Name = "panBBorder"
        Me.panBBorder.Size = New System.Drawing.Size(792, 2)
        Me.panBBorder.TabIndex = 2
        Me.panBBorder.TabStop = False
        '
        'panPrintPreview
        '
        Me.panPrintPreview.BackColor = System.Drawing.SystemColors.Control
        Me.panPrintPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPrintPreview.Controls.Add(Me.panBack)
        Me.panPrintPreview.Controls.Add(Me.HScrollBar1)
        Me.panPrintPreview.Controls.Add(Me.VScrollBar1)
        Me.panPrintPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panPrintPreview.Location = New System.Drawing.Point(14, 86)
        Me.panPrintPreview.Name = "panPrintPreview"
        Me.panPrintPreview.Size = New System.Drawing.Size(766, 319)
        Me.panPrintPreview.TabIndex = 3
        '
        'panBack
        '
        Me.panBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panBack.Controls.Add(Me.lblTemp)
        Me.panBack.Controls.Add(Me.picCheque)
        Me.panBack.Location = New System.Drawing.Point(0, 0)
        Me.panBack.Name = "panBack"
        Me.panBack.Size = New System.Drawing.Size(748, 300)
        Me.panBack.TabIndex = 6
        '
        'lblTemp
        '
        Me.lblTemp.AutoSize = True
        Me.lblTemp.Location = New System.Drawing.Point(28, 21)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.Size = New System.Drawing.Size(38, 13)
        Me.lblTemp.TabIndex = 2
        Me.lblTemp.Text = "Label1"
        Me.lblTemp.UseMnemonic = False
        Me.lblTemp.Visible = False
        '
        'picCheque
        '
        Me.picCheque.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picCheque.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picCheque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCheque.Location = New System.Drawing.Point(0, 0)
        Me.picCheque.Name = "picCheque"
        Me.picCheque.Size = New System.Drawing.Size(712, 262)
        Me.picCheque.TabIndex = 1
        Me.picCheque.TabStop = False
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 300)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(748, 17)
        Me.HScrollBar1.TabIndex = 5
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(748, 0)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(16, 301)
        Me.VScrollBar1.TabIndex = 4
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.Location = New System.Drawing.Point(709, 456)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(71, 58)
        Me.cmdPrint.TabIndex = 4
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.Image = CType(resources.GetObject("cmdBack.Image"), System.Drawing.Image)
        Me.cmdBack.Location = New System.Drawing.Point(632, 456)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(71, 58)
        Me.cmdBack.TabIndex = 5
        Me.cmdBack.Text = "&Back"
        Me.cmdBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'gbPrintSetting
        '
        Me.gbPrintSetting.Controls.Add(Me.cboPaperSource)
        Me.gbPrintSetting.Controls.Add(Me.lblPaperSource)
        Me.gbPrintSetting.Controls.Add(Me.chkPrintPayee)
        Me.gbPrintSetting.Controls.Add(Me.chkPrintWord)
        Me.gbPrintSetting.Controls.Add(Me.gbCase)
        Me.gbPrintSetting.Controls.Add(Me.gbOrientation)
        Me.gbPrintSetting.Controls.Add(Me.cboPrinterName)
        Me.gbPrintSetting.Controls.Add(Me.lblPrinterName)
        Me.gbPrintSetting.Controls.Add(Me.lblLanguage)
        Me.gbPrintSetting.Controls.Add(Me.cboLanguage)
        Me.gbPrintSetting.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPrintSetting.Location = New System.Drawing.Point(15, 414)
        Me.gbPrintSetting.Name = "gbPrintSetting"
        Me.gbPrintSetting.Size = New System.Drawing.Size(587, 115)
        Me.gbPrintSetting.TabIndex = 6
        Me.gbPrintSetting.TabStop = False
        Me.gbPrintSetting.Text = "Print Setting"
        '
        'cboPaperSource
        '
        Me.cboPaperSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaperSource.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaperSource.FormattingEnabled = True
        Me.cboPaperSource.Location = New System.Drawing.Point(88, 75)
        Me.cboPaperSource.Name = "cboPaperSource"
        Me.cboPaperSource.Size = New System.Drawing.Size(195, 21)
        Me.cboPaperSource.TabIndex = 11
        '
        'lblPaperSource
        '
        Me.lblPaperSource.AutoSize = True
        Me.lblPaperSource.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaperSource.Location = New System.Drawing.Point(12, 78)
        Me.lblPaperSource.Name = "lblPaperSource"
        Me.lblPaperSource.Size = New System.Drawing.Size(75, 13)
        Me.lblPaperSource.TabIndex = 10
        Me.lblPaperSource.Text = "Paper Source:"
        '
        'chkPrintPayee
        '
        Me.chkPrintPayee.AutoSize = True
        Me.chkPrintPayee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintPayee.Location = New System.Drawing.Point(302, 74)
        Me.chkPrintPayee.Name = "chkPrintPayee"
        Me.chkPrintPayee.Size = New System.Drawing.Size(110, 17)
        Me.chkPrintPayee.TabIndex = 7
        Me.chkPrintPayee.Text = "Print payee name"
        Me.chkPrintPayee.UseVisualStyleBackColor = True
        '
        'chkPrintWord
        '
        Me.chkPrintWord.AutoSize = True
        Me.chkPrintWord.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintWord.Location = New System.Drawing.Point(302, 92)
        Me.chkPrintWord.Name = "chkPrintWord"
        Me.chkPrintWord.Size = New System.Drawing.Size(125, 17)
        Me.chkPrintWord.TabIndex = 6
        Me.chkPrintWord.Text = "Print amount in word"
        Me.chkPrintWord.UseVisualStyleBackColor = True
        '
        'gbCase
        '
        Me.gbCase.Controls.Add(Me.chkPayeeNameCase)
        Me.gbCase.Controls.Add(Me.radioProper)
        Me.gbCase.Controls.Add(Me.radioUpper)
        Me.gbCase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCase.Location = New System.Drawing.Point(435, 9)
        Me.gbCase.Name = "gbCase"
        Me.gbCase.Size = New System.Drawing.Size(141, 82)
        Me.gbCase.TabIndex = 5
        Me.gbCase.TabStop = False
        Me.gbCase.Text = "Case"
        '
        'chkPayeeNameCase
        '
        Me.chkPayeeNameCase.AutoSize = True
        Me.chkPayeeNameCase.Location = New System.Drawing.Point(10, 55)
        Me.chkPayeeNameCase.Name = "chkPayeeNameCase"
        Me.chkPayeeNameCase.Size = New System.Drawing.Size(127, 17)
        Me.chkPayeeNameCase.TabIndex = 2
        Me.chkPayeeNameCase.Text = "include Payee Name?"
        Me.chkPayeeNameCase.UseVisualStyleBackColor = True
        '
        'radioProper
        '
        Me.radioProper.AutoSize = True
        Me.radioProper.Location = New System.Drawing.Point(10, 34)
        Me.radioProper.Name = "radioProper"
        Me.radioProper.Size = New System.Drawing.Size(84, 17)
        Me.radioProper.TabIndex = 1
        Me.radioProper.TabStop = True
        Me.radioProper.Text = "Proper Case"
        Me.radioProper.UseVisualStyleBackColor = True
        '
        'radioUpper
        '
        Me.radioUpper.AutoSize = True
        Me.radioUpper.Location = New System.Drawing.Point(10, 16)
        Me.radioUpper.Name = "radioUpper"
        Me.radioUpper.Size = New System.Drawing.Size(86, 17)
        Me.radioUpper.TabIndex = 0
        Me.radioUpper.TabStop = True
        Me.radioUpper.Text = "UPPER CASE"
        Me.radioUpper.UseVisualStyleBackColor = True
        '
        'gbOrientation
        '
        Me.gbOrientation.Controls.Add(Me.picLandscape)
        Me.gbOrientation.Controls.Add(Me.picPortrait)
        Me.gbOrientation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbOrientation.Location = New System.Drawing.Point(301, 9)
        Me.gbOrientation.Name = "gbOrientation"
        Me.gbOrientation.Size = New System.Drawing.Size(75, 58)
        Me.gbOrientation.TabIndex = 4
        Me.gbOrientation.TabStop = False
        Me.gbOrientation.Text = "Orientation"
        '
        'picLandscape
        '
        Me.picLandscape.Image = CType(resources.GetObject("picLandscape.Image"), System.Drawing.Image)
        Me.picLandscape.Location = New System.Drawing.Point(20, 19)
        Me.picLandscape.Name = "picLandscape"
        Me.picLandscape.Size = New System.Drawing.Size(32, 32)
        Me.picLandscape.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLandscape.TabIndex = 0
        Me.picLandscape.TabStop = False
        Me.picLandscape.Visible = False
        '
        'picPortrait
        '
        Me.picPortrait.Image = CType(resources.GetObject("picPortrait.Image"), System.Drawing.Image)
        Me.picPortrait.Location = New System.Drawing.Point(20, 19)
        Me.picPortrait.Name = "picPortrait"
        Me.picPortrait.Size = New System.Drawing.Size(32, 32)
        Me.picPortrait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPortrait.TabIndex = 1
        Me.picPortrait.TabStop = False
        Me.picPortrait.Visible = False
        '
        'cboPrinterName
        '
        Me.cboPrinterName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinterName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrinterName.FormattingEnabled = True
        Me.cboPrinterName.Location = New System.Drawing.Point(88, 47)
        Me.cboPrinterName.Name = "cboPrinterName"
        Me.cboPrinterName.Size = New System.Drawing.Size(195, 21)
        Me.cboPrinterName.TabIndex = 3
        '
        'lblPrinterName
        '
        Me.lblPrinterName.AutoSize = True
        Me.lblPrinterName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrinterName.Location = New System.Drawing.Point(12, 50)
        Me.lblPrinterName.Name = "lblPrinterName"
        Me.lblPrinterName.Size = New System.Drawing.Size(73, 13)
        Me.lblPrinterName.TabIndex = 2
        Me.lblPrinterName.Text = "Printer Name:"
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLanguage.Location = New System.Drawing.Point(12, 20)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(58, 13)
        Me.lblLanguage.TabIndex = 1
        Me.lblLanguage.Text = "Language:"
        '
        'cboLanguage
        '
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(87, 20)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.Size = New System.Drawing.Size(196, 21)
        Me.cboLanguage.TabIndex = 0
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmPrintPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.gbPrintSetting)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.panPrintPreview)
        Me.Controls.Add(Me.panBBorder)
        Me.Controls.Add(Me.panBanner)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintPreview"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ezyCheque Lite Edition - Print Preview"
        Me.panBanner.ResumeLayout(False)
        Me.panBanner.PerformLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panPrintPreview.ResumeLayout(False)
        Me.panBack.ResumeLayout(False)
        Me.panBack.PerformLayout()
        CType(Me.picCheque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPrintSetting.ResumeLayout(False)
        Me.gbPrintSetting.PerformLayout()
        Me.gbCase.ResumeLayout(False)
        Me.gbCase.PerformLayout()
        Me.gbOrientation.ResumeLayout(False)
        Me.gbOrientation.PerformLayout()
        CType(Me.picLandscape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPortrait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panBanner As System.Windows.Forms.Panel
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents picInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents panBBorder As System.Windows.Forms.GroupBox
    Friend WithEvents panPrintPreview As System.Windows.Forms.Panel
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents panBack As System.Windows.Forms.Panel
    Friend WithEvents picCheque As System.Windows.Forms.PictureBox
    Friend WithEvents ChequeLabel As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents gbPrintSetting As System.Windows.Forms.GroupBox
    Friend WithEvents cboPrinterName As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrinterName As System.Windows.Forms.Label
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cboLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents gbOrientation As System.Windows.Forms.GroupBox
    Friend WithEvents picPortrait As System.Windows.Forms.PictureBox
    Friend WithEvents picLandscape As System.Windows.Forms.PictureBox
    Friend WithEvents gbCase As System.Windows.Forms.GroupBox
    Friend WithEvents radioProper As System.Windows.Forms.RadioButton
    Friend WithEvents radioUpper As System.Windows.Forms.RadioButton
    Friend WithEvents lblTemp As System.Windows.Forms.Label
    Friend WithEvents PrintCheque As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents chkPrintWord As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintPayee As System.Windows.Forms.CheckBox
    Friend WithEvents picPanImage As System.Windows.Forms.PictureBox
    Friend WithEvents chkPayeeNameCase As System.Windows.Forms.CheckBox
    Friend WithEvents cboPaperSource As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaperSource As System.Windows.Forms.Label
End Class
