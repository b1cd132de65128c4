<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChequeLocation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChequeLocation))
        Me.gbChequeLocation = New System.Windows.Forms.GroupBox
        Me.lblMeasure2 = New System.Windows.Forms.Label
        Me.lblMeasure1 = New System.Windows.Forms.Label
        Me.txtLeft = New System.Windows.Forms.NumericUpDown
        Me.txtTop = New System.Windows.Forms.NumericUpDown
        Me.lblLeft = New System.Windows.Forms.Label
        Me.lblTop = New System.Windows.Forms.Label
        Me.gbOrientation = New System.Windows.Forms.GroupBox
        Me.radioLandscape = New System.Windows.Forms.RadioButton
        Me.radioPortrait = New System.Windows.Forms.RadioButton
        Me.picLandscape = New System.Windows.Forms.PictureBox
        Me.picPortrait = New System.Windows.Forms.PictureBox
        Me.panPreview = New System.Windows.Forms.Panel
        Me.picPaper = New System.Windows.Forms.Panel
        Me.lblCheque = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbAlign = New System.Windows.Forms.GroupBox
        Me.btnBottomRight = New System.Windows.Forms.Button
        Me.btnBottomMiddle = New System.Windows.Forms.Button
        Me.btnBottomLeft = New System.Windows.Forms.Button
        Me.btnMiddleRight = New System.Windows.Forms.Button
        Me.btnMiddleLeft = New System.Windows.Forms.Button
        Me.btnTopRight = New System.Windows.Forms.Button
        Me.btnTopMiddle = New System.Windows.Forms.Button
        Me.btnTopLeft = New System.Windows.Forms.Button
        Me.panNotes = New System.Windows.Forms.Panel
        Me.lblNotes = New System.Windows.Forms.Label
        Me.btnPrintSample = New System.Windows.Forms.Button
        Me.PrintSample = New System.Drawing.Printing.PrintDocument
        Me.cboPaperSize = New System.Windows.Forms.ComboBox
        Me.lblPaperSize = New System.Windows.Forms.Label
        Me.gbChequeLocation.SuspendLayout()
        CType(Me.txtLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbOrientation.SuspendLayout()
        CType(Me.picLandscape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPortrait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panPreview.SuspendLayout()
        Me.picPaper.SuspendLayout()
        Me.gbAlign.SuspendLayout()
        Me.panNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbChequeLocation
        '
        Me.gbChequeLocation.Controls.Add(Me.lblMeasure2)
        Me.gbChequeLocation.Controls.Add(Me.lblMeasure1)
        Me.gbChequeLocation.Controls.Add(Me.txtLeft)
        Me.gbChequeLocation.Controls.Add(Me.txtTop)
        Me.gbChequeLocation.Controls.Add(Me.lblLeft)
        Me.gbChequeLocation.Controls.Add(Me.lblTop)
        Me.gbChequeLocation.Location = New System.Drawing.Point(12, 76)
        Me.gbChequeLocation.Name = "gbChequeLocation"
        Me.gbChequeLocation.Size = New System.Drawing.Size(129, 69)
        Me.gbChequeLocation.TabIndex = 9
        Me.gbChequeLocation.TabStop = False
        Me.gbChequeLocation.Text = "Cheque Location"
        '
        'lblMeasure2
        '
        Me.lblMeasure2.AutoSize = True
        Me.lblMeasure2.Location = New System.Drawing.Point(88, 45)
        Me.lblMeasure2.Name = "lblMeasure2"
        Me.lblMeasure2.Size = New System.Drawing.Size(39, 13)
        Me.lblMeasure2.TabIndex = 7
        Me.lblMeasure2.Text = "Inches"
        '
        'lblMeasure1
        '
        Me.lblMeasure1.AutoSize = True
        Me.lblMeasure1.Location = New System.Drawing.Point(88, 19)
        Me.lblMeasure1.Name = "lblMeasure1"
        Me.lblMeasure1.Size = New System.Drawing.Size(39, 13)
        Me.lblMeasure1.TabIndex = 6
        Me.lblMeasure1.Text = "Inches"
        '
        'txtLeft
        '
        Me.txtLeft.DecimalPlaces = 2
        Me.txtLeft.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.txtLeft.Location = New System.Drawing.Point(36, 41)
        Me.txtLeft.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(48, 21)
        Me.txtLeft.TabIndex = 5
        '
        'txtTop
        '
        Me.txtTop.DecimalPlaces = 2
        Me.txtTop.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.txtTop.Location = New System.Drawing.Point(36, 17)
        Me.txtTop.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(48, 21)
        Me.txtTop.TabIndex = 4
        '
        'lblLeft
        '
        Me.lblLeft.AutoSize = True
        Me.lblLeft.Location = New System.Drawing.Point(6, 45)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(30, 13)
        Me.lblLeft.TabIndex = 3
        Me.lblLeft.Text = "Left:"
        '
        'lblTop
        '
        Me.lblTop.AutoSize = True
        Me.lblTop.Location = New System.Drawing.Point(6, 18)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.Size = New System.Drawing.Size(29, 13)
        Me.lblTop.TabIndex = 2
        Me.lblTop.Text = "Top:"
        '
        'gbOrientation
        '
        Me.gbOrientation.Controls.Add(Me.radioLandscape)
        Me.gbOrientation.Controls.Add(Me.radioPortrait)
        Me.gbOrientation.Controls.Add(Me.picLandscape)
        Me.gbOrientation.Controls.Add(Me.picPortrait)
        Me.gbOrientation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbOrientation.Location = New System.Drawing.Point(12, 12)
        Me.gbOrientation.Name = "gbOrientation"
        Me.gbOrientation.Size = New System.Drawing.Size(129, 58)
        Me.gbOrientation.TabIndex = 8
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
        Me.picLandscape.Visible = False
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
        Me.picPortrait.Visible = False
        '
        'panPreview
        '
        Me.panPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panPreview.Controls.Add(Me.picPaper)
        Me.panPreview.Location = New System.Drawing.Point(147, 12)
        Me.panPreview.Name = "panPreview"
        Me.panPreview.Size = New System.Drawing.Size(133, 133)
        Me.panPreview.TabIndex = 10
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
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(324, 210)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 23)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(324, 239)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 23)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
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
        Me.gbAlign.Location = New System.Drawing.Point(289, 12)
        Me.gbAlign.Name = "gbAlign"
        Me.gbAlign.Size = New System.Drawing.Size(127, 133)
        Me.gbAlign.TabIndex = 14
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
        'panNotes
        '
        Me.panNotes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panNotes.Controls.Add(Me.lblNotes)
        Me.panNotes.Location = New System.Drawing.Point(14, 177)
        Me.panNotes.Name = "panNotes"
        Me.panNotes.Size = New System.Drawing.Size(294, 81)
        Me.panNotes.TabIndex = 15
        '
        'lblNotes
        '
        Me.lblNotes.Location = New System.Drawing.Point(3, 4)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(285, 75)
        Me.lblNotes.TabIndex = 0
        Me.lblNotes.Text = "Please be aware that the coordinate of (0,0) is not the edge of the A4 paper due t" & _
            "o non-printable area of the printer. The coordinate may have negative value in o" & _
            "rder to print accurately."
        '
        'btnPrintSample
        '
        Me.btnPrintSample.Location = New System.Drawing.Point(324, 181)
        Me.btnPrintSample.Name = "btnPrintSample"
        Me.btnPrintSample.Size = New System.Drawing.Size(85, 23)
        Me.btnPrintSample.TabIndex = 16
        Me.btnPrintSample.Text = "Print Sample"
        Me.btnPrintSample.UseVisualStyleBackColor = True
        '
        'PrintSample
        '
        '
        'cboPaperSize
        '
        Me.cboPaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaperSize.FormattingEnabled = True
        Me.cboPaperSize.Location = New System.Drawing.Point(90, 151)
        Me.cboPaperSize.Name = "cboPaperSize"
        Me.cboPaperSize.Size = New System.Drawing.Size(218, 21)
        Me.cboPaperSize.TabIndex = 37
        '
        'lblPaperSize
        '
        Me.lblPaperSize.AutoSize = True
        Me.lblPaperSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaperSize.Location = New System.Drawing.Point(15, 154)
        Me.lblPaperSize.Name = "lblPaperSize"
        Me.lblPaperSize.Size = New System.Drawing.Size(69, 13)
        Me.lblPaperSize.TabIndex = 36
        Me.lblPaperSize.Text = "Paper Size:"
        '
        'frmChequeLocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 272)
        Me.Controls.Add(Me.cboPaperSize)
        Me.Controls.Add(Me.lblPaperSize)
        Me.Controls.Add(Me.btnPrintSample)
        Me.Controls.Add(Me.panNotes)
        Me.Controls.Add(Me.gbAlign)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.panPreview)
        Me.Controls.Add(Me.gbChequeLocation)
        Me.Controls.Add(Me.gbOrientation)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChequeLocation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ezyCheque: Cheque's Location Adjustment"
        Me.gbChequeLocation.ResumeLayout(False)
        Me.gbChequeLocation.PerformLayout()
        CType(Me.txtLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOrientation.ResumeLayout(False)
        Me.gbOrientation.PerformLayout()
        CType(Me.picLandscape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPortrait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panPreview.ResumeLayout(False)
        Me.picPaper.ResumeLayout(False)
        Me.gbAlign.ResumeLayout(False)
        Me.panNotes.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbChequeLocation As System.Windows.Forms.GroupBox
    Friend WithEvents gbOrientation As System.Windows.Forms.GroupBox
    Friend WithEvents radioLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents radioPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents picLandscape As System.Windows.Forms.PictureBox
    Friend WithEvents picPortrait As System.Windows.Forms.PictureBox
    Friend WithEvents panPreview As System.Windows.Forms.Panel
    Friend WithEvents lblCheque As System.Windows.Forms.Label
    Friend WithEvents lblLeft As System.Windows.Forms.Label
    Friend WithEvents lblTop As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents picPaper As System.Windows.Forms.Panel
    Friend WithEvents txtLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMeasure2 As System.Windows.Forms.Label
    Friend WithEvents lblMeasure1 As System.Windows.Forms.Label
    Friend WithEvents gbAlign As System.Windows.Forms.GroupBox
    Friend WithEvents btnBottomRight As System.Windows.Forms.Button
    Friend WithEvents btnBottomMiddle As System.Windows.Forms.Button
    Friend WithEvents btnBottomLeft As System.Windows.Forms.Button
    Friend WithEvents btnMiddleRight As System.Windows.Forms.Button
    Friend WithEvents btnMiddleLeft As System.Windows.Forms.Button
    Friend WithEvents btnTopRight As System.Windows.Forms.Button
    Friend WithEvents btnTopMiddle As System.Windows.Forms.Button
    Friend WithEvents btnTopLeft As System.Windows.Forms.Button
    Friend WithEvents panNotes As System.Windows.Forms.Panel
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents btnPrintSample As System.Windows.Forms.Button
    Friend WithEvents PrintSample As System.Drawing.Printing.PrintDocument
    Friend WithEvents cboPaperSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaperSize As System.Windows.Forms.Label

End Class
