' Declares the controls and shared state of a wizard form: WithEvents buttons, labels, combo boxes
' and a PrintDocument, plus arrays of labels and picture boxes, page counters, a click flag with
' position values, and public cheque position, size and orientation values. The constructor builds
' the form through InitializeComponent, and Dispose releases the component container before the
' base form.
Imports ezyCheque_Lite_Edition_2.SystemAdmin
Imports ezyCheque_Lite_Edition_2.GlobalModule
Imports ezyCheque_Lite_Edition_2.SecurityModule
Imports ezyCheque_Lite_Edition_2.ReportModule
Imports ezyCheque_Lite_Edition_2.PrintInfoWizardModule
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PrinterSettings
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBankSetupWizard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnPrintMockCheque As System.Windows.Forms.Button
    ''' <summary>
    ''' Declared WithEvents so handlers in this class can attach to its printing events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents PrintMockCheque As System.Drawing.Printing.PrintDocument
    Friend WithEvents lbl3Step3 As System.Windows.Forms.Label
    Friend WithEvents lbl3Title As System.Windows.Forms.Label
    Friend WithEvents lbl5Title As System.Windows.Forms.Label
    Friend WithEvents lbl1Title As System.Windows.Forms.Label
    Friend WithEvents lbl9Description As System.Windows.Forms.Label
    Friend WithEvents lbl9Title As System.Windows.Forms.Label
    Friend WithEvents lbl2Printer As System.Windows.Forms.Label
    Friend WithEvents cboPrinterName As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrinterName As System.Windows.Forms.Label
    Friend WithEvents lbl2TemplateFilePath As System.Windows.Forms.Label
    Friend WithEvents lbl2TemplateOr As System.Windows.Forms.Label
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents cbo4PaperSize As System.Windows.Forms.ComboBox
    Friend WithEvents lbl4PaperSize As System.Windows.Forms.Label
    Friend WithEvents lbl1PaperSourceTitle As System.Windows.Forms.Label
    Friend WithEvents cbo1PaperSource As System.Windows.Forms.ComboBox
    Friend WithEvents lbl1PaperSource As System.Windows.Forms.Label

    ''' <summary>
    ''' Upper bound 14 gives 15 slots, indices 0 to 14, each Nothing until filled.
    ''' </summary>
    Public Labels(14) As Label
    ''' <summary>
    ''' All three start at 0; Dim inside a class makes them Private.
    ''' </summary>
    Dim CurrentPage, PreviousPage, NextPage As Integer
    ''' <summary>
    ''' Upper bound 8 gives 9 slots, indices 0 to 8.
    ''' </summary>
    Public Pictures(8) As PictureBox

    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until an array is assigned.
    ''' </summary>
    Public LanguagePath() As String

    Dim buttonClick As Boolean
    Dim buttonLeft As Single
    Dim buttonTop As Single

    'Variable to store the current label
    Private CurrLabel As Label

    'Variable to check mouse click on textfield
    Private textFieldClick As Boolean
    Private RefreshInProgress As Boolean
    Private MakeChanges As Boolean
    Private ChangePic As Boolean
    Private ImagePath, ImagePathTemp As String
    Private BankID As Long

    ''' <summary>
    ''' Public, so other code can read or set the cheque's position and size directly; each starts
    ''' at 0.
    ''' </summary>
    Public ChequeTop As Long
    Public ChequeLeft As Long
    Public ChequeWidth As Long
    Public ChequeHeight As Long
    Public ChequeOrientation As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' With disposing False, as from a finalizer, only the base class cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
