' Saves the bank setup wizard's cheque layout, resets it to defaults, and opens it for adding or
' editing a bank. AddBank and EditBank both initialise the form and then either reset every field
' or load a stored bank before showing the wizard modally. SavingBank uses BankID to choose the
' path: zero checks the bank code for duplicates and calls AddNewBank, while a positive ID runs
' SaveBank. SaveBank first settles the cheque image through CheckSaveImage and then writes every
' layout value in one UPDATE. Label positions are held in pixels on the form and in twips in the
' database, so they are converted in both directions.
Imports ADODB
Imports System.IO
Partial Public Class frmBankSetupWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each double-quote character so the value can sit inside a double-quoted SQL literal,
    ''' e.g. Joe "J" Bank becomes Joe ""J"" Bank; other characters pass through unchanged.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, """", """""")
    End Function

    ''' <summary>
    ''' Writes the form's settings into the BankDetails row whose ID equals BankID, returning True
    ''' only when the update commits; the error path reaches End Function without assigning a
    ''' result, so it returns the Boolean default False.
    ''' </summary>
    Private Function SaveBank() As Boolean
        Dim strSQL As String

        On Error GoTo ErrorLine
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The image is settled first so that ImagePath, which the statement below reads, already
        ' holds the bank's own copy or an empty string.
        CheckSaveImage()

        ' Left and Width are converted with e_Horizontal and Top with e_Vertical. Label heights are
        ' not stored. All eight SDate boxes share one font, which is read from SDateD1. Font sizes
        ' go through Str, so 8.25 is written with a point whatever the culture. PrintMemo is
        ' concatenated as the Boolean text True or False.
        strSQL = "UPDATE BankDetails SET BankName = """ & SqlText(txtBankName.Text) & """, BankCode = """ & SqlText(txtBankCode.Text) & """, " & _
        "AccNo = """ & SqlText(txtAccNo.Text) & """, Branch = """ & SqlText(txtBranch.Text) & """, BankAdd = """", " & _
        "ChequeRunNo = """ & SqlText(txtChequeNo.Text) & """, Notes = """", " & _
        "AmountLanguage = """ & SqlText(cboLanguage.Text) & """, ChequeImgPath = """ & SqlText(ImagePath) & """, PrinterName = """ & SqlText(cboPrinterName.Text) & """, Orientation = " & ChequeOrientation & ", " & _
        "ChequeWidth = " & ChequeWidth & ", ChequeHeight = " & ChequeHeight & ", ChequeTop = " & ChequeTop & ", " & _
        "ChequeLeft = " & ChequeLeft & ", DateType = " & cboDateType.SelectedIndex & ", " & _
        "DateLeft = " & fPixelsToTwips(Labels(enuObj.Date).Left, e_Horizontal, Me) & ", DateTop = " & fPixelsToTwips(Labels(enuObj.Date).Top, e_Vertical, Me) & ", DateWidth = " & fPixelsToTwips(Labels(enuObj.Date).Width, e_Horizontal, Me) & ", DateFont = """ & SqlText(Labels(enuObj.Date).Font.Name) & """, DateFontSize = " & Str(Labels(enuObj.Date).Font.Size) & ", DateFontStyle = " & Labels(enuObj.Date).Font.Style & ", " & _
        "RecipientLeft = " & fPixelsToTwips(Labels(enuObj.Recipent).Left, e_Horizontal, Me) & ", RecipientTop = " & fPixelsToTwips(Labels(enuObj.Recipent).Top, e_Vertical, Me) & ", RecipientWidth = " & fPixelsToTwips(Labels(enuObj.Recipent).Width, e_Horizontal, Me) & ", RecipientFont = """ & SqlText(Labels(enuObj.Recipent).Font.Name) & """, RecipientFontSize = " & Str(Labels(enuObj.Recipent).Font.Size) & ", RecipientFontStyle = " & Labels(enuObj.Recipent).Font.Style & ", " & _
        "AmountLeft = " & fPixelsToTwips(Labels(enuObj.Amount).Left, e_Horizontal, Me) & ", AmountTop = " & fPixelsToTwips(Labels(enuObj.Amount).Top, e_Vertical, Me) & ", AmountWidth = " & fPixelsToTwips(Labels(enuObj.Amount).Width, e_Horizontal, Me) & ", AmountFont = """ & SqlText(Labels(enuObj.Amount).Font.Name) & """, AmountFontsize = " & Str(Labels(enuObj.Amount).Font.Size) & ", AmountFontStyle = " & Labels(enuObj.Amount).Font.Style & ", " & _
        "Word1Left = " & fPixelsToTwips(Labels(enuObj.Word1).Left, e_Horizontal, Me) & ", Word1Top = " & fPixelsToTwips(Labels(enuObj.Word1).Top, e_Vertical, Me) & ", Word1Width = " & fPixelsToTwips(Labels(enuObj.Word1).Width, e_Horizontal, Me) & ", Word1Font = """ & SqlText(Labels(enuObj.Word1).Font.Name) & """, Word1FontSize = " & Str(Labels(enuObj.Word1).Font.Size) & ", Word1FontStyle = " & Labels(enuObj.Word1).Font.Style & ", " & _
        "Word2Left = " & fPixelsToTwips(Labels(enuObj.Word2).Left, e_Horizontal, Me) & ", Word2Top = " & fPixelsToTwips(Labels(enuObj.Word2).Top, e_Vertical, Me) & ", Word2Width = " & fPixelsToTwips(Labels(enuObj.Word2).Width, e_Horizontal, Me) & ", Word2Font = """ & SqlText(Labels(enuObj.Word2).Font.Name) & """, Word2FontSize = " & Str(Labels(enuObj.Word2).Font.Size) & ", Word2FontStyle = " & Labels(enuObj.Word2).Font.Style & ", " & _
        "SDateD1Left = " & fPixelsToTwips(Labels(enuObj.SDateD1).Left, e_Horizontal, Me) & ", SDateD1Top = " & fPixelsToTwips(Labels(enuObj.SDateD1).Top, e_Vertical, Me) & ", SDateD1Width = " & fPixelsToTwips(Labels(enuObj.SDateD1).Width, e_Horizontal, Me) & ", " & _
        "SDateD2Left = " & fPixelsToTwips(Labels(enuObj.SDateD2).Left, e_Horizontal, Me) & ", SDateD2Top = " & fPixelsToTwips(Labels(enuObj.SDateD2).Top, e_Vertical, Me) & ", SDateD2Width = " & fPixelsToTwips(Labels(enuObj.SDateD2).Width, e_Horizontal, Me) & ", " & _
        "SDateM1Left = " & fPixelsToTwips(Labels(enuObj.SDateM1).Left, e_Horizontal, Me) & ", SDateM1Top = " & fPixelsToTwips(Labels(enuObj.SDateM1).Top, e_Vertical, Me) & ", SDateM1Width = " & fPixelsToTwips(Labels(enuObj.SDateM1).Width, e_Horizontal, Me) & ", " & _
        "SDateM2Left = " & fPixelsToTwips(Labels(enuObj.SDateM2).Left, e_Horizontal, Me) & ", SDateM2Top = " & fPixelsToTwips(Labels(enuObj.SDateM2).Top, e_Vertical, Me) & ", SDateM2Width = " & fPixelsToTwips(Labels(enuObj.SDateM2).Width, e_Horizontal, Me) & ", " & _
        "SDateY1Left = " & fPixelsToTwips(Labels(enuObj.SDateY1).Left, e_Horizontal, Me) & ", SDateY1Top = " & fPixelsToTwips(Labels(enuObj.SDateY1).Top, e_Vertical, Me) & ", SDateY1Width = " & fPixelsToTwips(Labels(enuObj.SDateY1).Width, e_Horizontal, Me) & ", " & _
        "SDateY2Left = " & fPixelsToTwips(Labels(enuObj.SDateY2).Left, e_Horizontal, Me) & ", SDateY2Top = " & fPixelsToTwips(Labels(enuObj.SDateY2).Top, e_Vertical, Me) & ", SDateY2Width = " & fPixelsToTwips(Labels(enuObj.SDateY2).Width, e_Horizontal, Me) & ", " & _
        "SDateY3Left = " & fPixelsToTwips(Labels(enuObj.SDateY3).Left, e_Horizontal, Me) & ", SDateY3Top = " & fPixelsToTwips(Labels(enuObj.SDateY3).Top, e_Vertical, Me) & ", SDateY3Width = " & fPixelsToTwips(Labels(enuObj.SDateY3).Width, e_Horizontal, Me) & ", " & _
        "SDateY4Left = " & fPixelsToTwips(Labels(enuObj.SDateY4).Left, e_Horizontal, Me) & ", SDateY4Top = " & fPixelsToTwips(Labels(enuObj.SDateY4).Top, e_Vertical, Me) & ", SDateY4Width = " & fPixelsToTwips(Labels(enuObj.SDateY4).Width, e_Horizontal, Me) & ", SDateFont = """ & SqlText(Labels(enuObj.SDateD1).Font.Name) & """, SDateFontSize = " & Str(Labels(enuObj.SDateD1).Font.Size) & ", SDateFontStyle = " & Labels(enuObj.SDateD1).Font.Style & ", " & _
        "PrintMemo = " & chkPrintMemo.Checked & ", MemoLeft = " & fPixelsToTwips(Labels(enuObj.Memo).Left, e_Horizontal, Me) & ", MemoTop = " & fPixelsToTwips(Labels(enuObj.Memo).Top, e_Vertical, Me) & ", MemoWidth = " & fPixelsToTwips(Labels(enuObj.Memo).Width, e_Horizontal, Me) & ", MemoFont = """ & SqlText(Labels(enuObj.Memo).Font.Name) & """, MemoFontSize = " & Str(Labels(enuObj.Memo).Font.Size) & ", MemoFontStyle = " & Labels(enuObj.Memo).Font.Style & ", " & _
        "SecureStyle = " & cboSecureStyle.SelectedIndex & ", SecureChar = """ & SqlText(txtSecureChar.Text) & """, PrinterPaperSource = """ & SqlText(cbo1PaperSource.Text) & """, PrinterPaperSize = """ & SqlText(cbo4PaperSize.Text) & """ WHERE ID = " & BankID
        ' A failed update is rolled back. On any error the cursor is reset, a message box tagged
        ' "Save Bank" is shown and False is returned.
        ChequeDB.BeginTrans()
        ' From here a failure jumps to RollbackLine and undoes the transaction opened above, while
        ' an error raised before BeginTrans goes straight to ErrorLine with no rollback.
        On Error GoTo RollbackLine
        ChequeDB.Execute(strSQL)
        ChequeDB.CommitTrans()
        strSQL = Nothing
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Return True
' RollbackLine falls through into ErrorLine, so a failed Execute is both rolled back and reported.
RollbackLine:
        ChequeDB.RollbackTrans()
ErrorLine:
        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' Err still holds the failing error at this point, so its number and description are what
        ' appear in the box.
        MsgBox("Error #: " & Err.Number.ToString & vbNewLine & "Error Desc: " & Err.Description & vbNewLine & "Save Bank", MsgBoxStyle.Exclamation)
    End Function

    ''' <summary>
    ''' Adds or updates the bank depending on BankID and returns True only when that save succeeds;
    ''' a negative BankID matches neither branch and leaves the result False. After a successful
    ''' save it refreshes the setup form's bank list and sets its MakeChanges flag.
    ''' </summary>
    Private Function SavingBank() As Boolean
        Dim rsA As Recordset
        Me.Cursor = Cursors.WaitCursor
        If BankID = 0 Then
            rsA = New Recordset
            ' A new bank is refused when any existing row already has the same bank code; the
            ' recordset is only tested for EOF and then closed.
            rsA.Open("SELECT * FROM BankDetails WHERE BankCode = """ & SqlText(txtBankCode.Text) & """", ChequeDB, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If rsA.EOF = True Then
                If AddNewBank() Then
                    ' The list's item count is passed as it stood before the refresh, e.g. 3
                    ' existing banks passes 3.
                    frmBankSetup.RefreshBanksCombo(frmBankSetup.cboBanks.Items.Count)
                    SavingBank = True
                    frmBankSetup.MakeChanges = True
                End If
            Else
                ' On a duplicate code the wizard goes back to page 1 and redraws it before putting
                ' focus in the bank code box for retyping.
                CurrentPage = 1
                ShowPage()
                MsgBox("Bank Code already exist. Please re-type again.", MsgBoxStyle.Exclamation, "Duplication of Bank Code Error")
                txtBankCode.Focus()
                SavingBank = False
            End If
            rsA.Close()
            rsA = Nothing
        ElseIf BankID > 0 Then
            If SaveBank() Then
                ' An edit passes the currently selected index instead of the item count.
                frmBankSetup.RefreshBanksCombo(frmBankSetup.cboBanks.SelectedIndex)
                SavingBank = True
                frmBankSetup.MakeChanges = True
            End If
        End If
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Brings the stored cheque image in line with the wizard's choice: ImagePath is the path saved
    ''' for the bank, ImagePathTemp is the current selection, and nothing changes when the two are
    ''' equal.
    ''' </summary>
    Private Sub CheckSaveImage()
        Dim rkey As Microsoft.Win32.RegistryKey
        Dim DatabasePath As String

        ' The data folder comes from the DataDir value under the current user's settings key and
        ' falls back to the application's startup folder when the key or the value is missing.
        rkey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings")
        If rkey Is Nothing Then
            DatabasePath = Application.StartupPath
        Else
            DatabasePath = CStr(rkey.GetValue("DataDir", Application.StartupPath))
        End If

        If ImagePath <> ImagePathTemp Then

            ' The old image file is removed before the new selection is placed.
            If ImagePath <> "" Then
                If File.Exists(ImagePath) = True Then
                    File.Delete(ImagePath)
                End If
            End If

            If ImagePathTemp <> "" Then
                If Directory.Exists(DatabasePath & "\CheqImg") = False Then
                    Directory.CreateDirectory(DatabasePath & "\CheqImg")
                End If
                ' The copy is named after the bank code with the chosen file's extension, e.g.
                ' code ABC and a .png selection gives CheqImg\ABC.png inside the data folder.
                ImagePath = DatabasePath & "\CheqImg\" & txtBankCode.Text & Path.GetExtension(ImagePathTemp)
                ' The chosen file is copied unless it is already the bank's own copy.
                If StrComp(ImagePathTemp, ImagePath, CompareMethod.Text) <> 0 Then
                    ' The final True lets the copy overwrite a file already at the target name.
                    File.Copy(ImagePathTemp, ImagePath, True)
                End If
            Else
                ' An empty selection means the image was cleared, so ImagePath is cleared too and the
                ' bank stores no path.
                File.Delete(ImagePath)
                ImagePath = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the wizard for a new bank. It sets BankID to 0 and places fourteen labels at fixed
    ''' twip positions in 9-point regular Arial. It empties the text boxes and selects the first
    ''' entry in the date type, language, printer and secure style lists. The cheque becomes a
    ''' landscape 11664 by 5760 twip area at the origin with no image.
    ''' </summary>
    Private Sub DefaultAll()
        Dim i As Integer, Top(13) As Long, Left(13) As Long, Width(13) As Long, Height(13) As Long

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        BankID = 0

        ' Indexes match positions in the Labels array; entries 5 to 12 share Top 360 and step 360
        ' twips to the right each time (6360, 6720, up to 8880), each 305 twips wide.
        Left(0) = 6360
        Left(1) = 600
        Left(2) = 6240
        Left(3) = 720
        Left(4) = 240
        Left(5) = 6360
        Left(6) = 6720
        Left(7) = 7080
        Left(8) = 7440
        Left(9) = 7800
        Left(10) = 8160
        Left(11) = 8520
        Left(12) = 8880
        Left(13) = 240
        Top(0) = 360
        Top(1) = 1440
        Top(2) = 1800
        Top(3) = 1920
        Top(4) = 2400
        Top(5) = 360
        Top(6) = 360
        Top(7) = 360
        Top(8) = 360
        Top(9) = 360
        Top(10) = 360
        Top(11) = 360
        Top(12) = 360
        Top(13) = 2880
        Width(0) = 1575
        Width(1) = 4695
        Width(2) = 1695
        Width(3) = 5295
        Width(4) = 5655
        Width(5) = 305
        Width(6) = 305
        Width(7) = 305
        Width(8) = 305
        Width(9) = 305
        Width(10) = 305
        Width(11) = 305
        Width(12) = 305
        Width(13) = 5655
        Height(0) = 305
        Height(1) = 305
        Height(2) = 305
        Height(3) = 305
        Height(4) = 305
        Height(5) = 305
        Height(6) = 305
        Height(7) = 305
        Height(8) = 305
        Height(9) = 305
        Height(10) = 305
        Height(11) = 305
        Height(12) = 305
        Height(13) = 305

        ' Each twip value is converted to pixels before it is assigned, because the labels are
        ' placed in pixels; SaveBank converts them back when storing.
        For i = 0 To 13
            Labels(i).Left = fTwipsToPixels(Left(i), e_Horizontal, Me)
            Labels(i).Top = fTwipsToPixels(Top(i), e_Vertical, Me)
            Labels(i).Width = fTwipsToPixels(Width(i), e_Horizontal, Me)
            Labels(i).Height = fTwipsToPixels(Height(i), e_Horizontal, Me)
            Labels(i).Font = New Font("Arial", 9, FontStyle.Regular)
        Next

        cboDateType.SelectedIndex = 0
        ' CheckDate runs only after the date type is set to index 0.
        CheckDate()
        cboLanguage.SelectedIndex = 0
        cboPrinterName.SelectedIndex = 0
        cboSecureStyle.SelectedIndex = 0
        txtSecureChar.Text = "*"
        ' The date label starts as the current label.
        CurrLabel = Labels(enuObj.Date)

        txtBankName.Text = ""
        txtBankCode.Text = ""
        txtAccNo.Text = ""
        txtChequeNo.Text = ""
        txtBranch.Text = ""

        chkPrintMemo.Checked = False
        ' CheckPrintMemo runs after the memo box is unchecked.
        CheckPrintMemo()

        ' PageOrientation.Landscape selects landscape in SetChequeLocation, and any other value
        ' selects portrait.
        ChequeOrientation = PageOrientation.Landscape
        ChequeTop = 0
        ChequeLeft = 0
        ChequeWidth = 11664
        ChequeHeight = 5760
        ImagePath = ""
        ImagePathTemp = ""
        picCheque.Image = Nothing
        chkShowChequeImage.Checked = False
        ' The size boxes show the twip dimensions divided by MScale.
        txtChequeHeight.Value = ChequeHeight / MScale
        txtChequeWidth.Value = ChequeWidth / MScale
        CheckImage()
        AdjustChequeSize()

        ' SetChequeLocation must come after ChequeOrientation, ChequeTop and ChequeLeft are reset,
        ' because it reads all three.
        SetChequeLocation()
        radio2SelectTemplate.Checked = True

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Initialises the form, fills it with the stored bank identified by bID through TransportData,
    ''' and then shows it modally.
    ''' </summary>
    Public Sub EditBank(ByVal bID As Long)
        InitializeForm()
        TransportData(bID)
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the wizard modally with DefaultAll's values; because those values include BankID 0, a
    ''' later save takes the add path in SavingBank.
    ''' </summary>
    Public Sub AddBank()
        InitializeForm()
        DefaultAll()
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies the stored orientation and twip offsets onto the form: it checks the matching radio
    ''' button and converts the offsets to pixels for InsertTop and InsertLeft.
    ''' </summary>
    Private Sub SetChequeLocation()
        If ChequeOrientation = PageOrientation.Landscape Then
            radioLandscape.Checked = True
        Else
            radioPortrait.Checked = True
        End If

        ' ChequeTop uses the vertical conversion and ChequeLeft uses the horizontal conversion.
        InsertTop(fTwipsToPixels(ChequeTop, e_Vertical, Me))
        InsertLeft(fTwipsToPixels(ChequeLeft, e_Horizontal, Me))

    End Sub

End Class
