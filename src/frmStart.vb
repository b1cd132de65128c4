Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.net

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents cboCoCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblCoCountry As System.Windows.Forms.Label
    Friend WithEvents txtCoState As System.Windows.Forms.TextBox
    Friend WithEvents lblCoState As System.Windows.Forms.Label
    Friend WithEvents txtCoCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCoCity As System.Windows.Forms.Label
    Friend WithEvents lnkcalriLixContactUs As System.Windows.Forms.LinkLabel
    Friend WithEvents txtCoPostcode As System.Windows.Forms.TextBox
    Friend WithEvents lblCoPostcode As System.Windows.Forms.Label
    Friend WithEvents pan8Connect As System.Windows.Forms.Panel
    Friend WithEvents lblConnectDesc As System.Windows.Forms.Label
    Friend WithEvents lblConnectTitle As System.Windows.Forms.Label
    Friend WithEvents txtConnectStatus As System.Windows.Forms.TextBox
    Friend WithEvents lblCoAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtCoAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileXML As System.Windows.Forms.SaveFileDialog
    Friend WithEvents pan2Privacy As System.Windows.Forms.Panel
    Friend WithEvents richTxtPrivacy As System.Windows.Forms.RichTextBox
    Friend WithEvents chkPrivacy As System.Windows.Forms.CheckBox
    Friend WithEvents lblPrivacyDesc As System.Windows.Forms.Label
    Friend WithEvents lblPrivacyTitle As System.Windows.Forms.Label

#Region "Declarations"
    ''' <summary>
    ''' Like every Integer field here, this starts at 0 until a page number is stored.
    ''' </summary>
    Private CurrentPage As Integer
    Private PreviousPage As Integer
    Private NextPage As Integer
    Private strCoLogoDir As String
    Private strCoLogoDirTemp As String


    'bank details arrays
    Private CurrBank As Integer             'eg current bank number being entered
    Private BankDetailFocus As Integer      'eg to indicate which text field to set the focus to
    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds 21 rows (0 to 20) by 6 columns (0 to 5),
    ''' 126 strings in all. A bank index or field index outside those ranges throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private BankDetails(20, 5) As String    'eg strings to temporarily store bank details

    Private DongleID As String

    'got bank data ....used for 'back button click eve etc
    Private GotBankData As Boolean
    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Private CompID As Int64

    'is this a trial or real version???_____TRIAL=0__real=1
    Private StartType As Integer
    Private DateDiffDays As Integer

    Private strConnectURL As String

    Private newTrialCode As String
#End Region

    ''' <summary>
    ''' The control fields are declared without New and stay Nothing until assigned, so nothing may
    ''' touch them before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so it is checked before use. When disposing is False the call
        ' comes from the finalizer, and managed objects must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whichever branch was taken, so the base Form always gets to release its window
        ' handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
