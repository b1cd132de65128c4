Option Explicit On 

Imports System.Drawing.Printing
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBankSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The designer's InitializeComponent must run first, because until it does every control field
    ''' below is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not during finalization.
        ' The field is Nothing when the designer created no non-visual components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This always runs, even when the branch above is skipped, so the base form can release
        ' its own window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnChangeImage As System.Windows.Forms.Button
    Friend WithEvents btnDeleteImage As System.Windows.Forms.Button
    Friend WithEvents picHRuler As System.Windows.Forms.PictureBox
    Friend WithEvents picVRuler As System.Windows.Forms.PictureBox
    Friend WithEvents lblDragBox As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents picPaper As System.Windows.Forms.Panel
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so reading it into the Long fields below requires a
    ''' conversion.
    ''' </summary>
    Friend WithEvents txtFieldLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtFieldWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtFieldTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkDrawGrid As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowChequeImage As System.Windows.Forms.CheckBox
    Friend WithEvents gbMeasurement As System.Windows.Forms.GroupBox
    Friend WithEvents radioInches As System.Windows.Forms.RadioButton
    Friend WithEvents radioCM As System.Windows.Forms.RadioButton
    Friend WithEvents txtChequeWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtChequeHeight As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' These two PrintDocuments are separate instances, so each can be wired to its own page
    ''' handlers through Handles clauses on its own name.
    ''' </summary>
    Friend WithEvents PrintSample As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintRuler As System.Drawing.Printing.PrintDocument
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents gbGridLine As System.Windows.Forms.GroupBox
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents lblBranch As System.Windows.Forms.Label
    Friend WithEvents gbFileExportNImport As System.Windows.Forms.GroupBox
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents SaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents picPanImage As System.Windows.Forms.PictureBox
    Friend WithEvents btnAddCancel As System.Windows.Forms.Button
    Friend WithEvents btnEditCancel As System.Windows.Forms.Button
    Friend WithEvents gbPrintSecurity As System.Windows.Forms.GroupBox
    Friend WithEvents txtSecureChar As System.Windows.Forms.TextBox
    Friend WithEvents chkPrintMemo As System.Windows.Forms.CheckBox
    Friend WithEvents cboSecureStyle As System.Windows.Forms.ComboBox
    Friend WithEvents lblSecWord As System.Windows.Forms.Label
    Friend WithEvents lblSecRecipient As System.Windows.Forms.Label
    Friend WithEvents lblSecAmount As System.Windows.Forms.Label
    Friend WithEvents picSecCheque As System.Windows.Forms.PictureBox
    Friend WithEvents lblSecStyle As System.Windows.Forms.Label
    Friend WithEvents btnEditWizard As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can touch the controls
    ''' directly without Invoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cboPaperSource As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaperSource As System.Windows.Forms.Label

#Region "Global variable "
    ''' <summary>
    ''' In VB the number in parentheses is the upper bound, not the count. Labels holds 15 slots (0
    ''' to 14) and Pictures holds 9 slots (0 to 8), and every slot starts as Nothing until it is
    ''' filled.
    ''' </summary>
    Public Labels(14) As Label
    Public Pictures(8) As PictureBox
    Dim buttonClick As Boolean 'Flagging whether button is being pressed (grouping the fields)
    Dim buttonLeft As Single 'Capturing the mousedown location X value
    Dim buttonTop As Single 'Capturing the mousedown location Y value
    Dim CurrLabel As Label 'For Getting current Selected Label Object
    Dim textFieldClick As Boolean 'Flagging whether the text field are being selected
    Dim RefreshInProgress As Boolean 'Flagging whether a manual refresh of the form is in progress
    Friend MakeChanges As Boolean 'Flagging whether to save the changes without asking
    Dim ChangePic As Boolean 'Flagging whether to save the picture without asking i.e. after deleting a picture
    Public ImagePath As String 'Global variable of Image Path
    Public ImagePathTemp As String 'Global variable of Image Path when add new
    ''' <summary>
    ''' Long is 64-bit in VB.NET, unlike the 32-bit Long of older VB, so these fields are wider than
    ''' ChequeOrientation's Int32.
    ''' </summary>
    Public BankID As Long
    Public ChequeTop As Long
    Public ChequeLeft As Long
    Public ChequeWidth As Long
    Public ChequeHeight As Long
    Public ChequeOrientation As Int32 '1 = landscape, 2 = portrait
    Public PaperSize As String
    ''' <summary>
    ''' The array has no bounds, so it stays Nothing until something assigns it, and reading Length
    ''' or an element before that throws.
    ''' </summary>
    Public LanguagePath() As String
#End Region

End Class
