<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblCoName = New System.Windows.Forms.Label
        Me.lblBank = New System.Windows.Forms.Label
        Me.cboBanks = New System.Windows.Forms.ComboBox
        Me.lblChequeNo = New System.Windows.Forms.Label
        Me.txtChequeNo = New System.Windows.Forms.TextBox
        Me.lblRecipient = New System.Windows.Forms.Label
        Me.cboRecipient = New System.Windows.Forms.ComboBox
        Me.lblAmount = New System.Windows.Forms.Label
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.dpDate = New System.Windows.Forms.DateTimePicker
        Me.chkPrintDate = New System.Windows.Forms.CheckBox
        Me.lblMemo = New System.Windows.Forms.Label
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.radioNormal = New System.Windows.Forms.RadioButton
        Me.radioSeparation = New System.Windows.Forms.RadioButton
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnBankSetup = New System.Windows.Forms.Button
        Me.btnRecipients = New System.Windows.Forms.Button
        Me.btnOptions = New System.Windows.Forms.Button
        Me.btnBuyNow = New System.Windows.Forms.Button
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.picLogo.Location = New System.Drawing.Point(12, 12)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(54, 54)
        Me.lblCoName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblCoName.Location = New System.Drawing.Point(120, 12)
        Me.lblCoName.Name = "lblCoName"
        Me.lblCoName.Size = New System.Drawing.Size(340, 54)
        Me.lblCoName.UseMnemonic = False
        Me.lblBank.Location = New System.Drawing.Point(12, 80)
        Me.lblBank.Size = New System.Drawing.Size(100, 20)
        Me.lblBank.Text = "Bank:"
        Me.cboBanks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBanks.Location = New System.Drawing.Point(120, 80)
        Me.cboBanks.Name = "cboBanks"
        Me.cboBanks.Size = New System.Drawing.Size(340, 21)
        Me.lblChequeNo.Location = New System.Drawing.Point(12, 110)
        Me.lblChequeNo.Size = New System.Drawing.Size(100, 20)
        Me.lblChequeNo.Text = "Cheque No:"
        Me.txtChequeNo.Location = New System.Drawing.Point(120, 110)
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.Size = New System.Drawing.Size(150, 20)
        Me.lblRecipient.Location = New System.Drawing.Point(12, 140)
        Me.lblRecipient.Size = New System.Drawing.Size(100, 20)
        Me.lblRecipient.Text = "Pay To:"
        Me.cboRecipient.Location = New System.Drawing.Point(120, 140)
        Me.cboRecipient.Name = "cboRecipient"
        Me.cboRecipient.Size = New System.Drawing.Size(340, 21)
        Me.lblAmount.Location = New System.Drawing.Point(12, 170)
        Me.lblAmount.Size = New System.Drawing.Size(100, 20)
        Me.lblAmount.Text = "Amount:"
        Me.txtAmount.Location = New System.Drawing.Point(120, 170)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(150, 20)
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lblDate.Location = New System.Drawing.Point(12, 200)
        Me.lblDate.Size = New System.Drawing.Size(100, 20)
        Me.lblDate.Text = "Date:"
        Me.dpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpDate.Location = New System.Drawing.Point(120, 200)
        Me.dpDate.Name = "dpDate"
        Me.dpDate.Size = New System.Drawing.Size(150, 20)
        Me.chkPrintDate.Checked = True
        Me.chkPrintDate.Location = New System.Drawing.Point(290, 200)
        Me.chkPrintDate.Name = "chkPrintDate"
        Me.chkPrintDate.Size = New System.Drawing.Size(170, 20)
        Me.chkPrintDate.Text = "Print date"
        Me.lblMemo.Location = New System.Drawing.Point(12, 230)
        Me.lblMemo.Size = New System.Drawing.Size(100, 20)
        Me.lblMemo.Text = "Memo:"
        Me.txtMemo.Location = New System.Drawing.Point(120, 230)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(340, 20)
        Me.radioNormal.Checked = True
        Me.radioNormal.Location = New System.Drawing.Point(120, 260)
        Me.radioNormal.Name = "radioNormal"
        Me.radioNormal.Size = New System.Drawing.Size(150, 20)
        Me.radioNormal.Text = "Normal cheque"
        Me.radioSeparation.Location = New System.Drawing.Point(290, 260)
        Me.radioSeparation.Name = "radioSeparation"
        Me.radioSeparation.Size = New System.Drawing.Size(170, 20)
        Me.radioSeparation.Text = "Separation cheque"
        Me.btnPrint.Location = New System.Drawing.Point(360, 290)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(100, 25)
        Me.btnPrint.Text = "Print..."
        Me.btnBankSetup.Location = New System.Drawing.Point(12, 330)
        Me.btnBankSetup.Name = "btnBankSetup"
        Me.btnBankSetup.Size = New System.Drawing.Size(105, 25)
        Me.btnBankSetup.Text = "Bank Setup"
        Me.btnRecipients.Location = New System.Drawing.Point(124, 330)
        Me.btnRecipients.Name = "btnRecipients"
        Me.btnRecipients.Size = New System.Drawing.Size(105, 25)
        Me.btnRecipients.Text = "Recipients"
        Me.btnOptions.Location = New System.Drawing.Point(236, 330)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(105, 25)
        Me.btnOptions.Text = "Options"
        Me.btnBuyNow.Location = New System.Drawing.Point(355, 330)
        Me.btnBuyNow.Name = "btnBuyNow"
        Me.btnBuyNow.Size = New System.Drawing.Size(105, 25)
        Me.btnBuyNow.Text = "Buy Now"
        Me.AcceptButton = Me.btnPrint
        Me.ClientSize = New System.Drawing.Size(474, 370)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.picLogo, Me.lblCoName, Me.lblBank, Me.cboBanks, Me.lblChequeNo, Me.txtChequeNo, Me.lblRecipient, Me.cboRecipient, Me.lblAmount, Me.txtAmount, Me.lblDate, Me.dpDate, Me.chkPrintDate, Me.lblMemo, Me.txtMemo, Me.radioNormal, Me.radioSeparation, Me.btnPrint, Me.btnBankSetup, Me.btnRecipients, Me.btnOptions, Me.btnBuyNow})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ezyCheque Lite Edition - Write Cheque"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblCoName As System.Windows.Forms.Label
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents cboBanks As System.Windows.Forms.ComboBox
    Friend WithEvents lblChequeNo As System.Windows.Forms.Label
    Friend WithEvents txtChequeNo As System.Windows.Forms.TextBox
    Friend WithEvents lblRecipient As System.Windows.Forms.Label
    Friend WithEvents cboRecipient As System.Windows.Forms.ComboBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkPrintDate As System.Windows.Forms.CheckBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents radioNormal As System.Windows.Forms.RadioButton
    Friend WithEvents radioSeparation As System.Windows.Forms.RadioButton
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnBankSetup As System.Windows.Forms.Button
    Friend WithEvents btnRecipients As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnBuyNow As System.Windows.Forms.Button
End Class
