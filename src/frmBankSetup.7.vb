Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmBankSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every string value in this form's SQL is wrapped in Chr(34), so double quotes are the only
    ''' character doubled here.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        'Doubles the quotes so the value stays inside its quoted literal
        Return Replace(Value, Chr(34), Chr(34) & Chr(34))
    End Function

    ''' <summary>
    ''' Overwrites every column of the row whose ID is BankID. BankAdd and Notes are always saved as
    ''' empty strings. Returns False when the save failed, after its message.
    ''' </summary>
    Private Function SaveBank() As Boolean
        On Error GoTo ErrorHandle
        Dim MySQL As String

        Me.Cursor = Cursors.WaitCursor

        ' Must run before the statement is built, because it can move ImagePath to the copy in the
        ' data folder, and ChequeImgPath has to store that new path.
        CheckSaveImage()

        ' Left and Width pass e_Horizontal and Top passes e_Vertical to fPixelsToTwips. The eight
        ' date boxes share one font, taken from Labels(5).
        MySQL = "UPDATE BankDetails " & _
                "SET BankName = " & Chr(34) & SqlText(txtBankName.Text) & Chr(34) & _
                ", BankCode = " & Chr(34) & SqlText(txtBankCode.Text) & Chr(34) & _
                ", AccNo = " & Chr(34) & SqlText(txtAccNo.Text) & Chr(34) & _
                ", Branch = " & Chr(34) & SqlText(txtBranch.Text) & Chr(34) & _
                ", BankAdd = " & Chr(34) & Chr(34) & _
                ", ChequeRunNo = " & Chr(34) & SqlText(txtChequeNo.Text) & Chr(34) & _
                ", Notes = " & Chr(34) & Chr(34) & _
                ", AmountLanguage = " & Chr(34) & SqlText(cboLanguage.Text) & Chr(34) & _
                ", ChequeImgPath = " & Chr(34) & SqlText(ImagePath) & Chr(34) & _
                ", PrinterName = " & Chr(34) & SqlText(cboPrinterName.Text) & Chr(34) & _
                ", Orientation = " & ChequeOrientation & _
                ", ChequeWidth = " & ChequeWidth & _
                ", ChequeHeight = " & ChequeHeight & _
                ", ChequeTop = " & ChequeTop & _
                ", ChequeLeft = " & ChequeLeft & _
                ", DateType = " & cboDateType.SelectedIndex & _
                ", DateLeft = " & fPixelsToTwips(Labels(0).Left, e_Horizontal, Me) & _
                ", DateTop = " & fPixelsToTwips(Labels(0).Top, e_Vertical, Me) & _
                ", DateWidth = " & fPixelsToTwips(Labels(0).Width, e_Horizontal, Me) & _
                ", DateFont = " & Chr(34) & Labels(0).Font.Name & Chr(34) & _
                ", DateFontSize = " & Str(Labels(0).Font.Size) & _
                ", DateFontStyle = " & Labels(0).Font.Style & _
                ", RecipientLeft = " & fPixelsToTwips(Labels(1).Left, e_Horizontal, Me) & _
                ", RecipientTop = " & fPixelsToTwips(Labels(1).Top, e_Vertical, Me) & _
                ", RecipientWidth = " & fPixelsToTwips(Labels(1).Width, e_Horizontal, Me) & _
                ", RecipientFont = " & Chr(34) & Labels(1).Font.Name & Chr(34) & _
                ", RecipientFontSize = " & Str(Labels(1).Font.Size) & _
                ", RecipientFontStyle = " & Labels(1).Font.Style & _
                ", AmountLeft = " & fPixelsToTwips(Labels(2).Left, e_Horizontal, Me) & _
                ", AmountTop = " & fPixelsToTwips(Labels(2).Top, e_Vertical, Me) & _
                ", AmountWidth = " & fPixelsToTwips(Labels(2).Width, e_Horizontal, Me) & _
                ", AmountFont = " & Chr(34) & Labels(2).Font.Name & Chr(34) & _
                ", AmountFontsize = " & Str(Labels(2).Font.Size) & _
                ", AmountFontStyle = " & Labels(2).Font.Style & _
                ", Word1Left = " & fPixelsToTwips(Labels(3).Left, e_Horizontal, Me) & _
                ", Word1Top = " & fPixelsToTwips(Labels(3).Top, e_Vertical, Me) & _
                ", Word1Width = " & fPixelsToTwips(Labels(3).Width, e_Horizontal, Me) & _
                ", Word1Font = " & Chr(34) & Labels(3).Font.Name & Chr(34) & _
                ", Word1FontSize = " & Str(Labels(3).Font.Size) & _
                ", Word1FontStyle = " & Labels(3).Font.Style & _
                ", Word2Left = " & fPixelsToTwips(Labels(4).Left, e_Horizontal, Me) & _
                ", Word2Top = " & fPixelsToTwips(Labels(4).Top, e_Vertical, Me) & _
                ", Word2Width = " & fPixelsToTwips(Labels(4).Width, e_Horizontal, Me) & _
                ", Word2Font = " & Chr(34) & Labels(4).Font.Name & Chr(34) & _
                ", Word2FontSize = " & Str(Labels(4).Font.Size) & _
                ", Word2FontStyle = " & Labels(4).Font.Style & _
                ", SDateD1Left = " & fPixelsToTwips(Labels(5).Left, e_Horizontal, Me) & _
                ", SDateD1Top = " & fPixelsToTwips(Labels(5).Top, e_Vertical, Me) & _
                ", SDateD1Width = " & fPixelsToTwips(Labels(5).Width, e_Horizontal, Me) & _
                ", SDateD2Left = " & fPixelsToTwips(Labels(6).Left, e_Horizontal, Me) & _
                ", SDateD2Top = " & fPixelsToTwips(Labels(6).Top, e_Vertical, Me) & _
                ", SDateD2Width = " & fPixelsToTwips(Labels(6).Width, e_Horizontal, Me) & _
                ", SDateM1Left = " & fPixelsToTwips(Labels(7).Left, e_Horizontal, Me) & _
                ", SDateM1Top = " & fPixelsToTwips(Labels(7).Top, e_Vertical, Me) & _
                ", SDateM1Width = " & fPixelsToTwips(Labels(7).Width, e_Horizontal, Me) & _
                ", SDateM2Left = " & fPixelsToTwips(Labels(8).Left, e_Horizontal, Me) & _
                ", SDateM2Top = " & fPixelsToTwips(Labels(8).Top, e_Vertical, Me) & _
                ", SDateM2Width = " & fPixelsToTwips(Labels(8).Width, e_Horizontal, Me) & _
                ", SDateY1Left = " & fPixelsToTwips(Labels(9).Left, e_Horizontal, Me) & _
                ", SDateY1Top = " & fPixelsToTwips(Labels(9).Top, e_Vertical, Me) & _
                ", SDateY1Width = " & fPixelsToTwips(Labels(9).Width, e_Horizontal, Me) & _
                ", SDateY2Left = " & fPixelsToTwips(Labels(10).Left, e_Horizontal, Me) & _
                ", SDateY2Top = " & fPixelsToTwips(Labels(10).Top, e_Vertical, Me) & _
                ", SDateY2Width = " & fPixelsToTwips(Labels(10).Width, e_Horizontal, Me) & _
                ", SDateY3Left = " & fPixelsToTwips(Labels(11).Left, e_Horizontal, Me) & _
                ", SDateY3Top = " & fPixelsToTwips(Labels(11).Top, e_Vertical, Me) & _
                ", SDateY3Width = " & fPixelsToTwips(Labels(11).Width, e_Horizontal, Me) & _
                ", SDateY4Left = " & fPixelsToTwips(Labels(12).Left, e_Horizontal, Me) & _
                ", SDateY4Top = " & fPixelsToTwips(Labels(12).Top, e_Vertical, Me) & _
                ", SDateY4Width = " & fPixelsToTwips(Labels(12).Width, e_Horizontal, Me) & _
                ", SDateFont = " & Chr(34) & Labels(5).Font.Name & Chr(34) & _
                ", SDateFontSize = " & Str(Labels(5).Font.Size) & _
                ", SDateFontStyle = " & Labels(5).Font.Style & _
                ", PrintMemo = " & chkPrintMemo.Checked & _
                ", MemoLeft = " & fPixelsToTwips(Labels(13).Left, e_Horizontal, Me) & _
                ", MemoTop = " & fPixelsToTwips(Labels(13).Top, e_Vertical, Me) & _
                ", MemoWidth = " & fPixelsToTwips(Labels(13).Width, e_Horizontal, Me) & _
                ", MemoFont = " & Chr(34) & Labels(13).Font.Name & Chr(34) & _
                ", MemoFontSize = " & Str(Labels(13).Font.Size) & _
                ", MemoFontStyle = " & Labels(13).Font.Style & _
                ", SecureStyle = " & cboSecureStyle.SelectedIndex & _
                ", SecureChar = " & Chr(34) & SqlText(txtSecureChar.Text) & Chr(34) & _
                ", PrinterPaperSource = " & Chr(34) & SqlText(cboPaperSource.Text) & Chr(34) & _
                ", PrinterPaperSize = " & Chr(34) & SqlText(PaperSize) & Chr(34) & _
                " WHERE ID = " & BankID

        ChequeDB.BeginTrans()
        ' A failed update rolls back the transaction begun here, so no later statement runs in it.
        On Error GoTo RollBack
        ChequeDB.Execute(MySQL)
        ChequeDB.CommitTrans()
        On Error GoTo ErrorHandle

        MySQL = Nothing
        Me.Cursor = Cursors.Default
        SaveBank = True
        Exit Function

RollBack:
        ChequeDB.RollbackTrans()
ErrorHandle:
        MsgBox("Error #: " & Err.Number.ToString & ControlChars.CrLf & "Error Desc: " & Err.Description & ControlChars.CrLf & "Save Bank", MsgBoxStyle.Exclamation)
    End Function

    ''' <summary>
    ''' Returns False on the first empty required field, on a duplicate code, on a failed edit save,
    ''' or when neither add nor edit mode is active. The add or edit mode is read from which cancel
    ''' button is visible.
    ''' </summary>
    Private Function SavingBank() As Boolean
        'Function uses to save or add new bank

        Dim rs As ADODB.Recordset 'To search the bank

        Me.Cursor = Cursors.WaitCursor

        If txtBankName.Text = "" Then
            MsgBox("No empty Bank Name is allowed.", MsgBoxStyle.Exclamation, "Data validation")
            TabControl1.SelectTab("TabPage1")
            txtBankName.Focus()
            SavingBank = False
        ElseIf txtBankCode.Text = "" Then
            MsgBox("No empty Bank Code is allowed.", MsgBoxStyle.Exclamation, "Data validation")
            TabControl1.SelectTab("TabPage1")
            txtBankCode.Focus()
            SavingBank = False
        ElseIf txtChequeNo.Text = "" Then
            MsgBox("No empty Cheque number is allowed.", MsgBoxStyle.Exclamation, "Data validation")
            TabControl1.SelectTab("TabPage1")
            txtChequeNo.Focus()
            SavingBank = False
        ElseIf btnAddCancel.Visible = True Then 'In add mode
            rs = New ADODB.Recordset
            With rs 'Search to make sure no duplication occur
                ' Only add mode runs this check. A new code is saved only if no existing row has
                ' exactly this code.
                .Open("SELECT * FROM BankDetails WHERE BankCode = " & Chr(34) & SqlText(txtBankCode.Text) & Chr(34), ChequeDB, ADODB.CursorTypeEnum.adOpenStatic)
                If .EOF = True Then 'no duplication, save the record
                    AddNewBank()
                    txtBankCode.Enabled = True 'enable text box

                    btnAdd.Visible = True 'Visible add button
                    btnAddCancel.Visible = False 'Hide cancel button

                    btnEdit.Enabled = True 'Enable edit button
                    btnEditWizard.Enabled = True
                    EnabledEdit(False) 'Disable Group box for edit Bank Setup
                    OffPicHandle()

                    ' Items.Count is read before the list reloads, so it is one past the last
                    ' entry that was there before.
                    RefreshBanksCombo(cboBanks.Items.Count)

                    SavingBank = True 'Action return value
                    MakeChanges = True 'Form been modified
                Else ' duplication
                    MsgBox("Bank Code already exist. Please re-type again.", MsgBoxStyle.Exclamation, "Duplication of Bank Code Error")
                    txtBankCode.Focus()
                    SavingBank = False 'Action return value
                End If
                .Close()
            End With
            rs = Nothing
        ElseIf btnEditCancel.Visible = True AndAlso SaveBank() Then 'Save the bank; a failed save stays in edit mode

            btnAdd.Enabled = True
            btnEdit.Visible = True
            btnEditWizard.Enabled = True
            btnEditCancel.Visible = False
            EnabledEdit(False)
            OffPicHandle()

            'Call up the bank combo
            'This will also update the bank into the system
            RefreshBanksCombo(cboBanks.SelectedIndex)

            SavingBank = True
            MakeChanges = True
        End If
        Me.Cursor = Cursors.Default

        Exit Function
    End Function

    Private Sub CheckSaveImage()
        'This function uses to check image with the stored image and do the saving
        Dim StorePath As String
        Dim RegKey As RegistryKey

        ' If the key or its DataDir value is missing, images go under the program's startup
        ' folder.
        RegKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings")
        If RegKey Is Nothing Then
            StorePath = System.Windows.Forms.Application.StartupPath
        Else
            StorePath = RegKey.GetValue("DataDir", System.Windows.Forms.Application.StartupPath)
            RegKey.Close()
        End If

        ' ImagePath is the copy kept in the data folder and ImagePathTemp is the image now chosen.
        ' Nothing happens when they are the same.
        If ImagePath <> ImagePathTemp Then ' images not same then do checking
            If ImagePath <> "" Then
                If File.Exists(ImagePath) Then ' if image path exist delete it
                    ' The old copy is removed first, so a bank whose new image has a different
                    ' extension does not keep a stale file.
                    File.Delete(ImagePath)
                End If
            End If

            If ImagePathTemp <> "" Then ' save the new image
                If Not Directory.Exists(StorePath & "\CheqImg") Then 'check directory exist if no create one
                    Directory.CreateDirectory(StorePath & "\CheqImg")
                End If
                ' The copy is named after the bank code plus the chosen file's extension. For
                ' example, code ABC and C:\scans\chq.png give StorePath\CheqImg\ABC.png.
                ImagePath = StorePath & "\CheqImg\" & txtBankCode.Text & Path.GetExtension(ImagePathTemp)
                ' A chosen file that is already this bank's copy is not copied onto itself; another
                ' file in CheqImg, such as another bank's image, is copied.
                If ImagePathTemp <> ImagePath Then
                    ' Overwrite is on, so an existing file with the same name is replaced.
                    File.Copy(ImagePathTemp, ImagePath, True)
                End If
            Else
                File.Delete(ImagePath)
                ' The cleared image's copy is gone, so the bank keeps no path to it.
                ImagePath = ""
            End If
        End If
    End Sub
End Class
