' Loads a saved cheque layout into the bank setup wizard and keeps the paper-source list matched
' to the chosen printer. ImportBank gets the file text through cZip.RetrieveEzyFile and splits it
' on commas. It applies the fields by position to shared cheque fields, the date-type combo, the
' memo check box and the positions and fonts of labels 0 to 13. It then calls the form's refresh
' routines so the preview matches. Changing the printer rebuilds the paper-source combo from
' PrintSample, and changing the paper size re-runs the orientation and InsertTop(0).
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class frmBankSetupWizard
    Inherits System.Windows.Forms.Form

#Region "Get Bank info"

    ''' <summary>
    ''' Returns True once every field has been applied. It returns False with no message when the
    ''' file does not exist, and False after a message box when any step raises an error; fields
    ''' assigned before the error stay applied. The text must hold at least 71 fields, indexes 0 to
    ''' 70, in the fixed order read below.
    ''' </summary>
    Private Function ImportBank(ByVal strFileName As String) As Boolean
        On Error GoTo Err_Handler

        If File.Exists(strFileName) Then

            Dim GetFileAsText() As String
            Dim GetFile As String = cZip.RetrieveEzyFile(strFileName)
            ' Fields are read purely by position: 0 to 6 are cheque settings, 7 to 36 are labels 0
            ' to 4, 37 to 60 are the positions of labels 5 to 12, 61 to 63 are their shared font,
            ' 64 is the memo flag and 65 to 70 are label 13.
            GetFileAsText = Split(GetFile, ",")

            ImagePathTemp = GetFileAsText(0)
            ChequeOrientation = GetFileAsText(1)
            ChequeWidth = GetFileAsText(2)
            ChequeHeight = GetFileAsText(3)
            ChequeTop = GetFileAsText(4)
            ChequeLeft = GetFileAsText(5)
            ' Field 6 becomes a list index, so a value outside the combo's item range raises an
            ' error and jumps to Err_Handler.
            cboDateType.SelectedIndex = GetFileAsText(6)

            ' Left and Width are passed to fTwipsToPixels with e_Horizontal, and Top with e_Vertical.
            ' Each of labels 0 to 4 uses six fields: left, top, width, font name, size and style.
            Labels(0).Left = fTwipsToPixels(CLng(GetFileAsText(7)), e_Horizontal, Me)
            Labels(0).Top = fTwipsToPixels(CLng(GetFileAsText(8)), e_Vertical, Me)
            Labels(0).Width = fTwipsToPixels(CLng(GetFileAsText(9)), e_Horizontal, Me)
            Dim TmpFontName As String = GetFileAsText(10)
            ' The size is kept as a Single and read with Val, so fractional sizes such as 8.25
            ' survive whatever the culture.
            Dim TmpFontSize As Single = Val(GetFileAsText(11))
            ' The style field holds the numeric FontStyle value, so 1 gives Bold and 3 gives Bold
            ' with Italic.
            Dim TmpFontStyle As FontStyle = GetFileAsText(12)
            Labels(0).Font = New Font(TmpFontName, TmpFontSize, TmpFontStyle)

            Labels(1).Left = fTwipsToPixels(CLng(GetFileAsText(13)), e_Horizontal, Me)
            Labels(1).Top = fTwipsToPixels(CLng(GetFileAsText(14)), e_Vertical, Me)
            Labels(1).Width = fTwipsToPixels(CLng(GetFileAsText(15)), e_Horizontal, Me)
            TmpFontName = GetFileAsText(16)
            TmpFontSize = Val(GetFileAsText(17))
            TmpFontStyle = GetFileAsText(18)
            Labels(1).Font = New Font(TmpFontName, TmpFontSize, TmpFontStyle)

            Labels(2).Left = fTwipsToPixels(CLng(GetFileAsText(19)), e_Horizontal, Me)
            Labels(2).Top = fTwipsToPixels(CLng(GetFileAsText(20)), e_Vertical, Me)
            Labels(2).Width = fTwipsToPixels(CLng(GetFileAsText(21)), e_Horizontal, Me)
            TmpFontName = GetFileAsText(22)
            TmpFontSize = Val(GetFileAsText(23))
            TmpFontStyle = GetFileAsText(24)
            Labels(2).Font = New Font(TmpFontName, TmpFontSize, TmpFontStyle)

            ' Label k of 0 to 4 starts at field 7 + 6k, so label 3 reads fields 25 to 30.
            Labels(3).Left = fTwipsToPixels(CLng(GetFileAsText(25)), e_Horizontal, Me)
            Labels(3).Top = fTwipsToPixels(CLng(GetFileAsText(26)), e_Vertical, Me)
            Labels(3).Width = fTwipsToPixels(CLng(GetFileAsText(27)), e_Horizontal, Me)
            TmpFontName = GetFileAsText(28)
            TmpFontSize = Val(GetFileAsText(29))
            TmpFontStyle = GetFileAsText(30)
            Labels(3).Font = New Font(TmpFontName, TmpFontSize, TmpFontStyle)

            Labels(4).Left = fTwipsToPixels(CLng(GetFileAsText(31)), e_Horizontal, Me)
            Labels(4).Top = fTwipsToPixels(CLng(GetFileAsText(32)), e_Vertical, Me)
            Labels(4).Width = fTwipsToPixels(CLng(GetFileAsText(33)), e_Horizontal, Me)
            TmpFontName = GetFileAsText(34)
            TmpFontSize = Val(GetFileAsText(35))
            TmpFontStyle = GetFileAsText(36)
            Labels(4).Font = New Font(TmpFontName, TmpFontSize, TmpFontStyle)

            ' Labels 5 to 12 store only left, top and width, three fields each starting at 37 +
            ' 3(k - 5), so label 9 reads fields 49 to 51; their font is read after all of them.
            Labels(5).Left = fTwipsToPixels(CLng(GetFileAsText(37)), e_Horizontal, Me)
            Labels(5).Top = fTwipsToPixels(CLng(GetFileAsText(38)), e_Vertical, Me)
            Labels(5).Width = fTwipsToPixels(CLng(GetFileAsText(39)), e_Horizontal, Me)

            Labels(6).Left = fTwipsToPixels(CLng(GetFileAsText(40)), e_Horizontal, Me)
            Labels(6).Top = fTwipsToPixels(CLng(GetFileAsText(41)), e_Vertical, Me)
            Labels(6).Width = fTwipsToPixels(CLng(GetFileAsText(42)), e_Horizontal, Me)

            Labels(7).Left = fTwipsToPixels(CLng(GetFileAsText(43)), e_Horizontal, Me)
            Labels(7).Top = fTwipsToPixels(CLng(GetFileAsText(44)), e_Vertical, Me)
            Labels(7).Width = fTwipsToPixels(CLng(GetFileAsText(45)), e_Horizontal, Me)

            Labels(8).Left = fTwipsToPixels(CLng(GetFileAsText(46)), e_Horizontal, Me)
            Labels(8).Top = fTwipsToPixels(CLng(GetFileAsText(47)), e_Vertical, Me)
            Labels(8).Width = fTwipsToPixels(CLng(GetFileAsText(48)), e_Horizontal, Me)

            Labels(9).Left = fTwipsToPixels(CLng(GetFileAsText(49)), e_Horizontal, Me)
            Labels(9).Top = fTwipsToPixels(CLng(GetFileAsText(50)), e_Vertical, Me)
            Labels(9).Width = fTwipsToPixels(CLng(GetFileAsText(51)), e_Horizontal, Me)

            Labels(10).Left = fTwipsToPixels(CLng(GetFileAsText(52)), e_Horizontal, Me)
            Labels(10).Top = fTwipsToPixels(CLng(GetFileAsText(53)), e_Vertical, Me)
            Labels(10).Width = fTwipsToPixels(CLng(GetFileAsText(54)), e_Horizontal, Me)

            Labels(11).Left = fTwipsToPixels(CLng(GetFileAsText(55)), e_Horizontal, Me)
            Labels(11).Top = fTwipsToPixels(CLng(GetFileAsText(56)), e_Vertical, Me)
            Labels(11).Width = fTwipsToPixels(CLng(GetFileAsText(57)), e_Horizontal, Me)

            Labels(12).Left = fTwipsToPixels(CLng(GetFileAsText(58)), e_Horizontal, Me)
            Labels(12).Top = fTwipsToPixels(CLng(GetFileAsText(59)), e_Vertical, Me)
            Labels(12).Width = fTwipsToPixels(CLng(GetFileAsText(60)), e_Horizontal, Me)

            ' One font is read once and applied to all eight labels 5 to 12, so the file cannot
            ' give them different fonts.
            TmpFontName = GetFileAsText(61)
            TmpFontSize = Val(GetFileAsText(62))
            TmpFontStyle = GetFileAsText(63)
            For i As Integer = 5 To 12
                Labels(i).Font = New Font(TmpFontName, TmpFontSize, TmpFontStyle)
            Next

            ' CBool accepts True or False text or a number, where 0 is False.
            chkPrintMemo.Checked = CBool(GetFileAsText(64))

            ' Label 13 follows the memo flag with its own six fields, in the same layout as labels
            ' 0 to 4.
            Labels(13).Left = fTwipsToPixels(CLng(GetFileAsText(65)), e_Horizontal, Me)
            Labels(13).Top = fTwipsToPixels(CLng(GetFileAsText(66)), e_Vertical, Me)
            Labels(13).Width = fTwipsToPixels(CLng(GetFileAsText(67)), e_Horizontal, Me)
            TmpFontName = GetFileAsText(68)
            TmpFontSize = Val(GetFileAsText(69))
            TmpFontStyle = GetFileAsText(70)
            Labels(13).Font = New Font(TmpFontName, TmpFontSize, TmpFontStyle)

            ' Unchecking before checking forces a real change of value, so CheckedChanged fires
            ' and its handler runs even when the box was already checked.
            chkShowChequeImage.Checked = False
            chkShowChequeImage.Checked = True
            ' Stored sizes are divided by MScale for the input controls; for example, a height of
            ' 1500 with MScale 15 shows 100.
            txtChequeHeight.Value = ChequeHeight / MScale
            txtChequeWidth.Value = ChequeWidth / MScale
            ' These routines run only after every field is applied, so they see the imported
            ' sizes, date type and memo setting.
            AdjustChequeSize()
            CheckDate()
            CheckPrintMemo()
            SetChequeLocation()
            OffPicHandle()

            Return True
        Else
            Return False

        End If
        Exit Function

' Reached for any runtime error after On Error, including too few fields or text that CLng or
' CBool cannot convert. It shows the error number and description, then returns False.
Err_Handler:
        MsgBox("Error #: " & Err.Number.ToString & vbNewLine & _
           "Error Desc: " & Err.Description & vbNewLine & _
          "Opening ezyCheque Bank File", MsgBoxStyle.Exclamation)
        Return False

    End Function


#End Region

    ''' <summary>
    ''' Clears the old entries first so the previous printer's trays don't remain. The paper sources
    ''' are read from PrintSample only after SetPrinter has been called with the new name.
    ''' </summary>
    Private Sub cboPrinterName_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPrinterName.SelectedIndexChanged

        cbo1PaperSource.Items.Clear()
        SetPrinter(cboPrinterName.Text, PrintSample)

        ' Items are PaperSource objects displayed by their SourceName property, so the selected
        ' item is the PaperSource itself.
        cbo1PaperSource.DisplayMember = "SourceName"
        Dim NewPaperSource As PaperSource
        For i As Integer = 0 To PrintSample.PrinterSettings.PaperSources.Count - 1
            NewPaperSource = PrintSample.PrinterSettings.PaperSources(i)
            cbo1PaperSource.Items.Add(NewPaperSource)
        Next i
    End Sub


    ''' <summary>
    ''' A new paper size first re-applies the cheque orientation and then calls InsertTop with 0.
    ''' </summary>
    Private Sub cbo4PaperSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo4PaperSize.SelectedIndexChanged
        ShowChequeOrientation()

        InsertTop(0)

    End Sub

End Class
