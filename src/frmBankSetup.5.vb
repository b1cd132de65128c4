' Exports and imports a bank's cheque layout as a file, and previews how a padding character fills
' the amount and words. Export turns cheque size, position, date format and each field label's
' position, width and font into one comma-joined string and passes it to cZip.SaveEzyFile. Import
' splits the text from cZip.RetrieveEzyFile, reads each field back by its position, then calls the
' form's layout routines in turn to redraw. Both handlers share a last-used folder kept under the
' current user's registry settings key. SetSecureStyle picks the padding layout, and
' InsertSecureChar builds the padded sample text.
Imports System.IO
Partial Public Class frmBankSetup
    Inherits System.Windows.Forms.Form

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' Any run-time error below jumps to LocalError, which shows the error and closes the
        ' registry key if it was opened.
        On Error GoTo LocalError
        ' The key is opened writable so the chosen folder can be stored back. It is Nothing when
        ' the key does not exist; the dialog then starts in the Bank Files folder and no folder is
        ' remembered.
        Dim regEBF As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)
        Dim strExportData As String

        SaveFile.Title = "Export Bank Data"
        If regEBF Is Nothing Then
            SaveFile.InitialDirectory = Application.StartupPath & "\Bank Files"
        Else
            ' GetValue returns the default when the EBF value is absent, so a key with no saved
            ' folder behaves like a missing key.
            SaveFile.InitialDirectory = regEBF.GetValue("EBF", Application.StartupPath & "\Bank Files")
        End If
        SaveFile.FileName = ""
        SaveFile.Filter = "ezyCheque bank file (*.ebf)|*.ebf"
        ' Cancelling skips both the save and the folder update and goes straight to closing the
        ' key.
        If (SaveFile.ShowDialog() = DialogResult.OK) Then
            ' btnImport_Click reads the image path at index 0 and orientation at index 1, so these
            ' fields must stay in this order. Values are joined by commas with no quoting, so a
            ' comma inside any value, a font name included, would shift every later index on
            ' import; font sizes are written with a point whatever the system's culture. Left and
            ' Width pass e_Horizontal and Top passes e_Vertical, matching the import.
            strExportData = ChequeOrientation & "," & _
                                ChequeWidth & "," & _
                                ChequeHeight & "," & _
                                ChequeTop & "," & _
                                ChequeLeft & "," & _
                                cboDateType.SelectedIndex & "," & _
                        fPixelsToTwips(Labels(0).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(0).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(0).Width, e_Horizontal, Me) & "," & _
                                     Labels(0).Font.Name & "," & _
                                     Trim(Str(Labels(0).Font.Size)) & "," & _
                                     Labels(0).Font.Style & "," & _
                        fPixelsToTwips(Labels(1).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(1).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(1).Width, e_Horizontal, Me) & "," & _
                                     Labels(1).Font.Name & "," & _
                                     Trim(Str(Labels(1).Font.Size)) & "," & _
                                     Labels(1).Font.Style & "," & _
                        fPixelsToTwips(Labels(2).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(2).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(2).Width, e_Horizontal, Me) & "," & _
                                     Labels(2).Font.Name & "," & _
                                     Trim(Str(Labels(2).Font.Size)) & "," & _
                                     Labels(2).Font.Style & "," & _
                        fPixelsToTwips(Labels(3).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(3).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(3).Width, e_Horizontal, Me) & "," & _
                                         Labels(3).Font.Name & "," & _
                                         Trim(Str(Labels(3).Font.Size)) & "," & _
                                         Labels(3).Font.Style & "," & _
                        fPixelsToTwips(Labels(4).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(4).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(4).Width, e_Horizontal, Me) & "," & _
                                   Labels(4).Font.Name & "," & _
                                   Trim(Str(Labels(4).Font.Size)) & "," & _
                                   Labels(4).Font.Style & "," & _
                        fPixelsToTwips(Labels(5).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(5).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(5).Width, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(6).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(6).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(6).Width, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(7).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(7).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(7).Width, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(8).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(8).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(8).Width, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(9).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(9).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(9).Width, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(10).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(10).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(10).Width, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(11).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(11).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(11).Width, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(12).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(12).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(12).Width, e_Horizontal, Me) & "," & _
                                  Labels(5).Font.Name & "," & _
                                  Trim(Str(Labels(5).Font.Size)) & "," & _
                                  Labels(5).Font.Style & "," & _
                                  chkPrintMemo.Checked & "," & _
                        fPixelsToTwips(Labels(13).Left, e_Horizontal, Me) & "," & _
                        fPixelsToTwips(Labels(13).Top, e_Vertical, Me) & "," & _
                        fPixelsToTwips(Labels(13).Width, e_Horizontal, Me) & "," & _
                                  Labels(13).Font.Name & "," & _
                                  Trim(Str(Labels(13).Font.Size)) & "," & _
                                  Labels(13).Font.Style

            ' Label 5's font comes after label 12's width in the string. Import applies that one
            ' font to labels 5 through 12, because labels 6 to 12 write no font of their own. The
            ' result of SaveEzyFile only decides which message is shown.
            If cZip.SaveEzyFile(strExportData, ImagePathTemp, SaveFile.FileName) = True Then
                MsgBox("Export file successed.", vbInformation)
            Else
                MsgBox("Export file failed.", vbExclamation)
            End If
            ' The folder is remembered whenever a file name was chosen and the key opened, even if
            ' the save failed.
            If Not regEBF Is Nothing Then regEBF.SetValue("EBF", Path.GetDirectoryName(SaveFile.FileName))
        End If
        ' Runs after both OK and Cancel. The error path closes the key itself, because Exit Sub
        ' below keeps control from falling into LocalError.
        If Not regEBF Is Nothing Then regEBF.Close()
        regEBF = Nothing
        Exit Sub
LocalError:
        ' Err holds whatever failed first: the registry, the dialog, building the string or
        ' saving.
        MsgBox("Error #: " & Err.Number.ToString & ControlChars.CrLf & "Error Desc: " & Err.Description & ControlChars.CrLf & "Export Bank", MsgBoxStyle.Exclamation)
        If Not regEBF Is Nothing Then regEBF.Close()
        Exit Sub
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' On an error, labels and values already assigned keep their new values, so a short or
        ' malformed file can leave a mix of old and imported layout.
        On Error GoTo LocalError
        Dim regEBF As Microsoft.Win32.RegistryKey
        Dim strImportArray() As String

        Dim strFontName As String
        Dim sngFontSize As Single
        Dim FontStyle As FontStyle
        Dim i As Integer

        ' Answering No returns at once: no key is opened and the form is left as it was.
        If (MsgBox("All current data of the bank will be replaced. Continue importing?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then

            regEBF = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)

            OpenFile.Title = "Import Bank Data"
            OpenFile.Multiselect = False
            If regEBF Is Nothing Then
                OpenFile.InitialDirectory = Application.StartupPath & "\Bank Files"
            Else
                OpenFile.InitialDirectory = regEBF.GetValue("EBF", Application.StartupPath & "\Bank Files")
            End If
            OpenFile.FileName = ""
            OpenFile.Filter = "ezyCheque bank file (*.ebf)|*.ebf"

            If OpenFile.ShowDialog() = DialogResult.OK Then

                ' If the chosen file has vanished, nothing is imported, but the key is still
                ' closed below.
                If File.Exists(OpenFile.FileName) Then
                    ' The code reads indices 0 through 70, so a file with fewer than 71 fields
                    ' fails partway through with an index error, and any extra fields are ignored.
                    strImportArray = Split(cZip.RetrieveEzyFile(OpenFile.FileName), ",")

                    ImagePathTemp = strImportArray(0)
                    ' CInt and CLng accept numeric text such as "12", but empty or non-numeric
                    ' text raises an error and sends control to LocalError.
                    ChequeOrientation = CInt(strImportArray(1))
                    ChequeWidth = CLng(strImportArray(2))
                    ChequeHeight = CLng(strImportArray(3))
                    ChequeTop = CLng(strImportArray(4))
                    ChequeLeft = CLng(strImportArray(5))
                    cboDateType.SelectedIndex = CInt(strImportArray(6))
                    ' Each stored value is converted back from twips to pixels, the reverse of the
                    ' export conversion: horizontal for Left and Width, vertical for Top.
                    Labels(0).Left = fTwipsToPixels(CLng(strImportArray(7)), e_Horizontal, Me)
                    Labels(0).Top = fTwipsToPixels(CLng(strImportArray(8)), e_Vertical, Me)
                    Labels(0).Width = fTwipsToPixels(CLng(strImportArray(9)), e_Horizontal, Me)
                    strFontName = strImportArray(10)
                    ' Val reads the size as export wrote it, with a point whatever the system's
                    ' culture, and keeps its fraction, e.g. 8.25. The Font constructor rejects a
                    ' size of zero or less.
                    sngFontSize = Val(strImportArray(11))
                    ' The style comes back as the number export wrote: "1" is FontStyle.Bold and
                    ' "3" is bold plus italic.
                    FontStyle = CInt(strImportArray(12))
                    ' A new Font is built for each label, because a Font's name, size and style
                    ' cannot be changed once it is created.
                    Labels(0).Font = New Drawing.Font(strFontName, sngFontSize, FontStyle)
                    Labels(1).Left = fTwipsToPixels(CLng(strImportArray(13)), e_Horizontal, Me)
                    Labels(1).Top = fTwipsToPixels(CLng(strImportArray(14)), e_Vertical, Me)
                    Labels(1).Width = fTwipsToPixels(CLng(strImportArray(15)), e_Horizontal, Me)
                    strFontName = strImportArray(16)
                    sngFontSize = Val(strImportArray(17))
                    FontStyle = CInt(strImportArray(18))
                    Labels(1).Font = New Drawing.Font(strFontName, sngFontSize, FontStyle)
                    Labels(2).Left = fTwipsToPixels(CLng(strImportArray(19)), e_Horizontal, Me)
                    Labels(2).Top = fTwipsToPixels(CLng(strImportArray(20)), e_Vertical, Me)
                    Labels(2).Width = fTwipsToPixels(CLng(strImportArray(21)), e_Horizontal, Me)
                    strFontName = strImportArray(22)
                    sngFontSize = Val(strImportArray(23))
                    FontStyle = CInt(strImportArray(24))
                    Labels(2).Font = New Drawing.Font(strFontName, sngFontSize, FontStyle)
                    Labels(3).Left = fTwipsToPixels(CLng(strImportArray(25)), e_Horizontal, Me)
                    Labels(3).Top = fTwipsToPixels(CLng(strImportArray(26)), e_Vertical, Me)
                    Labels(3).Width = fTwipsToPixels(CLng(strImportArray(27)), e_Horizontal, Me)
                    strFontName = strImportArray(28)
                    sngFontSize = Val(strImportArray(29))
                    FontStyle = CInt(strImportArray(30))
                    Labels(3).Font = New Drawing.Font(strFontName, sngFontSize, FontStyle)
                    Labels(4).Left = fTwipsToPixels(CLng(strImportArray(31)), e_Horizontal, Me)
                    Labels(4).Top = fTwipsToPixels(CLng(strImportArray(32)), e_Vertical, Me)
                    Labels(4).Width = fTwipsToPixels(CLng(strImportArray(33)), e_Horizontal, Me)
                    strFontName = strImportArray(34)
                    sngFontSize = Val(strImportArray(35))
                    FontStyle = CInt(strImportArray(36))
                    Labels(4).Font = New Drawing.Font(strFontName, sngFontSize, FontStyle)
                    Labels(5).Left = fTwipsToPixels(CLng(strImportArray(37)), e_Horizontal, Me)
                    Labels(5).Top = fTwipsToPixels(CLng(strImportArray(38)), e_Vertical, Me)
                    Labels(5).Width = fTwipsToPixels(CLng(strImportArray(39)), e_Horizontal, Me)

                    Labels(6).Left = fTwipsToPixels(CLng(strImportArray(40)), e_Horizontal, Me)
                    Labels(6).Top = fTwipsToPixels(CLng(strImportArray(41)), e_Vertical, Me)
                    Labels(6).Width = fTwipsToPixels(CLng(strImportArray(42)), e_Horizontal, Me)

                    Labels(7).Left = fTwipsToPixels(CLng(strImportArray(43)), e_Horizontal, Me)
                    Labels(7).Top = fTwipsToPixels(CLng(strImportArray(44)), e_Vertical, Me)
                    Labels(7).Width = fTwipsToPixels(CLng(strImportArray(45)), e_Horizontal, Me)

                    Labels(8).Left = fTwipsToPixels(CLng(strImportArray(46)), e_Horizontal, Me)
                    Labels(8).Top = fTwipsToPixels(CLng(strImportArray(47)), e_Vertical, Me)
                    Labels(8).Width = fTwipsToPixels(CLng(strImportArray(48)), e_Horizontal, Me)

                    Labels(9).Left = fTwipsToPixels(CLng(strImportArray(49)), e_Horizontal, Me)
                    Labels(9).Top = fTwipsToPixels(CLng(strImportArray(50)), e_Vertical, Me)
                    Labels(9).Width = fTwipsToPixels(CLng(strImportArray(51)), e_Horizontal, Me)

                    Labels(10).Left = fTwipsToPixels(CLng(strImportArray(52)), e_Horizontal, Me)
                    Labels(10).Top = fTwipsToPixels(CLng(strImportArray(53)), e_Vertical, Me)
                    Labels(10).Width = fTwipsToPixels(CLng(strImportArray(54)), e_Horizontal, Me)

                    Labels(11).Left = fTwipsToPixels(CLng(strImportArray(55)), e_Horizontal, Me)
                    Labels(11).Top = fTwipsToPixels(CLng(strImportArray(56)), e_Vertical, Me)
                    Labels(11).Width = fTwipsToPixels(CLng(strImportArray(57)), e_Horizontal, Me)

                    Labels(12).Left = fTwipsToPixels(CLng(strImportArray(58)), e_Horizontal, Me)
                    Labels(12).Top = fTwipsToPixels(CLng(strImportArray(59)), e_Vertical, Me)
                    Labels(12).Width = fTwipsToPixels(CLng(strImportArray(60)), e_Horizontal, Me)

                    ' This font block sits after all eight position blocks, matching the export
                    ' order. It is applied to labels 5 through 12 alike.
                    strFontName = strImportArray(61)
                    sngFontSize = Val(strImportArray(62))
                    FontStyle = CInt(strImportArray(63))
                    For i = 5 To 12
                        Labels(i).Font = New Drawing.Font(strFontName, sngFontSize, FontStyle)
                    Next

                    ' CBool reads the "True" or "False" that export wrote. Setting Checked can
                    ' raise chkPrintMemo_CheckedChanged before label 13 is placed, so
                    ' CheckPrintMemo is called again below.
                    chkPrintMemo.Checked = CBool(strImportArray(64))

                    Labels(13).Left = fTwipsToPixels(CLng(strImportArray(65)), e_Horizontal, Me)
                    Labels(13).Top = fTwipsToPixels(CLng(strImportArray(66)), e_Vertical, Me)
                    Labels(13).Width = fTwipsToPixels(CLng(strImportArray(67)), e_Horizontal, Me)
                    strFontName = strImportArray(68)
                    sngFontSize = Val(strImportArray(69))
                    FontStyle = CInt(strImportArray(70))
                    Labels(13).Font = New Drawing.Font(strFontName, sngFontSize, FontStyle)

                    ' Setting Checked to False and then to True raises CheckedChanged even if the
                    ' box was already checked, so its handler runs again with the newly imported
                    ' ImagePathTemp.
                    chkShowChequeImage.Checked = False
                    chkShowChequeImage.Checked = True

                    ' The boxes show the stored height and width divided by MScale. They are
                    ' filled before AdjustChequeSize runs.
                    txtChequeHeight.Value = ChequeHeight / MScale
                    txtChequeWidth.Value = ChequeWidth / MScale

                    AdjustChequeSize()

                    ' These run only after every label, font and check box has its imported value,
                    ' so each one works on the complete new layout.
                    CheckDate()
                    CheckPrintMemo()
                    SetChequeLocation()
                    OffPicHandle()
                    ' The folder is saved only after the last step of a successful import has run.
                    If Not regEBF Is Nothing Then regEBF.SetValue("EBF", Path.GetDirectoryName(OpenFile.FileName))
                End If

            End If
            ' Also reached when the dialog is cancelled or the file is missing, so the key opened
            ' above is always closed on the normal path.
            If Not regEBF Is Nothing Then regEBF.Close()
            regEBF = Nothing
        End If
        Exit Sub
LocalError:
        ' The error path closes the key itself, because the normal close above is skipped on an
        ' error.
        MsgBox("Error #: " & Err.Number.ToString & ControlChars.CrLf & "Error Desc: " & Err.Description & ControlChars.CrLf & "Import Bank", MsgBoxStyle.Exclamation)
        If Not regEBF Is Nothing Then regEBF.Close()
        Exit Sub
    End Sub

    Private Sub chkPrintMemo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrintMemo.CheckedChanged
        ' While RefreshInProgress is set, changes made in code to the check box do not run
        ' CheckPrintMemo; the caller must run it itself.
        If RefreshInProgress = False Then
            CheckPrintMemo()
        End If
    End Sub

    Private Sub CheckPrintMemo()
        ' Showing the memo needs no more work. Hiding it may also move the selection away from it.
        If chkPrintMemo.Checked = True Then
            Labels(13).Visible = True
        Else
            Labels(13).Visible = False
            ' CurrLabel must be set before the memo box is cleared. The hidden memo label must not
            ' stay selected, so the selection moves to the recipient, row 1 of the field list; the
            ' memo keeps its tag 13.
            If CurrLabel.Tag = 13 Then
                ' OffPicHandle is called after the list selection changes, so it runs against the
                ' newly selected field.
                LBFields.SelectedIndex = 1
                OffPicHandle()
            End If
        End If
    End Sub

    Private Sub cboSecureStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSecureStyle.SelectedIndexChanged
        ' Each style change rebuilds the preview from fresh text.
        SetSecureStyle(cboSecureStyle.SelectedIndex)
    End Sub

    Private Sub txtSecureChar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSecureChar.TextChanged
        ' Typing a new padding character redraws the preview using the style already chosen.
        SetSecureStyle(cboSecureStyle.SelectedIndex)
    End Sub

    Private Sub SetSecureStyle(ByVal SecStyle As Integer)
        ' The sample texts are reset on every call. Without this, each change would add more
        ' padding to the text padded last time.
        lblSecRecipient.Text = "Recipient"
        lblSecWord.Text = "One Only"
        lblSecAmount.Text = "1.00"

        ' Styles 1 to 3 pad both the words (8 on the right) and the amount; styles 4 to 6 pad only
        ' the amount. For style 2 with "*", the words become "One Only********" and the amount
        ' becomes "******1.00". Any other index leaves the plain texts.
        Select Case SecStyle
            Case 1
                InsertSecureChar(lblSecWord, txtSecureChar.Text, "L"c, 8)
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "L"c, 6)
            Case 2
                InsertSecureChar(lblSecWord, txtSecureChar.Text, "L"c, 8)
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "R"c, 6)
            Case 3
                InsertSecureChar(lblSecWord, txtSecureChar.Text, "L"c, 8)
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "C"c, 6)
            Case 4
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "L"c, 6)
            Case 5
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "R"c, 6)
            Case 6
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "C"c, 6)
        End Select
    End Sub

    ''' <summary>
    ''' Adds SecureChar to TempLabel.Text the given number of times, on the side set by LabelAlign.
    ''' The whole string is added each time, so an empty SecureChar leaves the text unchanged. An
    ''' alignment other than L, C or R does nothing.
    ''' </summary>
    Private Sub InsertSecureChar(ByVal TempLabel As Label, ByVal SecureChar As String, ByVal LabelAlign As Char, ByVal SecureCharLength As Integer)
        Dim i As Integer

        Select Case LabelAlign
            Case "L"c
                ' Left alignment puts the padding after the text, e.g. "1.00******" for 6 copies
                ' of "*".
                For i = 1 To SecureCharLength
                    TempLabel.Text = TempLabel.Text & SecureChar
                Next
            Case "C"c
                ' Each pass adds one copy on each side, so a length of 6 gives 3 passes and
                ' "***1.00***".
                For i = 1 To SecureCharLength / 2
                    TempLabel.Text = SecureChar & TempLabel.Text & SecureChar
                Next
            Case "R"c
                ' Right alignment puts the padding before the text, so the value ends flush right,
                ' e.g. "******1.00".
                For i = 1 To SecureCharLength
                    TempLabel.Text = SecureChar & TempLabel.Text
                Next
        End Select
    End Sub
End Class
