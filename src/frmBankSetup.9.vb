' Lays out a scaled preview of a bank's cheque and prints a sample cheque for alignment.
' SetChequeLocation sizes the cheque label and the paper picture box, centres the paper in the
' preview panel and places the cheque by its stored top and left. PrintWordSample moves the 14
' Labels by the given offsets, fills them with sample values, prints an A4 page through
' PrintSample and then restores each label. PrintSample is shared: a printer change refills the
' paper source list from it, and printing configures it again. A timer shows a prompt that offers
' the setup wizard for the current BankID.
Partial Public Class frmBankSetup
    Inherits System.Windows.Forms.Form

    Public Sub SetChequeLocation()
        With lblCheque
            ' Sizes are in twips scaled by MScale, and the converted value is divided by 15 to
            ' give the preview size; e_Horizontal is passed for horizontal values and e_Vertical for
            ' vertical ones.
            .Width = fTwipsToPixels(txtChequeWidth.Value * MScale, e_Horizontal, Me) / 15
            .Height = fTwipsToPixels(txtChequeHeight.Value * MScale, e_Vertical, Me) / 15

            ' If the orientation matches neither branch, picPaper and lblOrientation keep their
            ' previous values; an unmatched PaperSize also leaves picPaper unchanged.
            If ChequeOrientation = PageOrientation.Landscape Then
                Select Case PaperSize
                    Case "A4"
                        ' The Landscape branch uses the smaller A4 value as the width, and the
                        ' Portrait branch swaps the two.
                        picPaper.Width = fTwipsToPixels(11909, e_Horizontal, Me) / 15
                        picPaper.Height = fTwipsToPixels(16834, e_Vertical, Me) / 15
                    Case "Cheque Size"
                        ' Unlike the label size, ChequeWidth and ChequeHeight are not multiplied
                        ' by MScale, and both orientations give the same result.
                        picPaper.Width = fTwipsToPixels(ChequeWidth, e_Horizontal, Me) / 15
                        picPaper.Height = fTwipsToPixels(ChequeHeight, e_Vertical, Me) / 15
                End Select
                lblOrientation.Text = "Landscape"
            ElseIf ChequeOrientation = PageOrientation.Portrait Then
                Select Case PaperSize
                    Case "A4"
                        picPaper.Width = fTwipsToPixels(16834, e_Horizontal, Me) / 15
                        picPaper.Height = fTwipsToPixels(11909, e_Vertical, Me) / 15
                    Case "Cheque Size"
                        picPaper.Width = fTwipsToPixels(ChequeWidth, e_Horizontal, Me) / 15
                        picPaper.Height = fTwipsToPixels(ChequeHeight, e_Vertical, Me) / 15
                End Select
                lblOrientation.Text = "Portrait"
            End If

            ' This centres the paper, for example a 300-pixel panel and 200-pixel paper give a Top
            ' of 50. Paper larger than the panel gets a negative offset.
            picPaper.Top = (panPreview.Height - picPaper.Height) / 2
            picPaper.Left = (panPreview.Width - picPaper.Width) / 2

            .Top = fTwipsToPixels(ChequeTop, e_Vertical, Me) / 15
            .Left = fTwipsToPixels(ChequeLeft, e_Horizontal, Me) / 15
        End With
    End Sub

    Public Sub PrintWordSample(ByVal intTopTemp As Integer, ByVal intLeftTemp As Integer, ByVal intOrientationTemp As Integer)
        ' Any error jumps to L0, which reports it and resumes at L1 so the labels are still
        ' restored.
        On Error GoTo L0
        Dim intTempLoop As Integer
        Dim strLabelText() As String
        ' Upper bound 13 gives the 14 slots, 0 to 13, that both loops use.
        ReDim strLabelText(13)
        ' Each label's text is saved and its position shifted by the offsets, so the loop after
        ' printing, or after an error, can put both back.
        For intTempLoop = 0 To 13
            strLabelText(intTempLoop) = Labels(intTempLoop).Text
            Labels(intTempLoop).Top = Labels(intTempLoop).Top + intTopTemp
            Labels(intTempLoop).Left = Labels(intTempLoop).Left + intLeftTemp
        Next

        Labels(1).Text = "EZYCHEQUE"
        Labels(2).Text = "123,456,789.00"

        InsertDate(cboDateType.SelectedIndex, Today, My.Forms.frmMain.DateFormat, Labels)

        ShowWord(LanguagePath(cboLanguage.SelectedIndex), True, Labels, lblTemp, cboSecureStyle.SelectedIndex, txtSecureChar.Text)

        Labels(13).Text = "COMPANY NAME/MEMO"

        ' This receives the same secure style and character as ShowWord and runs after all sample
        ' texts are set.
        SetSecureField(cboSecureStyle.SelectedIndex, txtSecureChar.Text, Labels, lblTemp)

        SetPrinter(cboPrinterName.Text, PrintSample)

        PrintSample.DocumentName = "Print sample cheque"
        ' PaperSize is given in hundredths of an inch, so 827 by 1169 is 8.27 by 11.69 inches.
        PrintSample.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 827, 1169)
        ' A Landscape layout prints with Landscape set to False, and any other value prints with
        ' True.
        If intOrientationTemp = PageOrientation.Landscape Then
            PrintSample.DefaultPageSettings.Landscape = False
        Else
            PrintSample.DefaultPageSettings.Landscape = True
        End If
        PrintSample.Print()
' Subtracting the same offsets returns each label to its starting Top and Left.
L1:     For intTempLoop = 0 To 13
            Labels(intTempLoop).Text = strLabelText(intTempLoop)
            Labels(intTempLoop).Top = Labels(intTempLoop).Top - intTopTemp
            Labels(intTempLoop).Left = Labels(intTempLoop).Left - intLeftTemp
        Next
        ' This keeps a successful print from falling through into the error handler.
        Exit Sub
L0:     MsgBox("Error #: " & Err.Number.ToString & vbNewLine & "Error Desc: " & Err.Description & vbNewLine & _
        "Printing Design Sample", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        ' A failed print also puts the texts and places back.
        Resume L1
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping first means the prompt appears once per timer start and does not fire again
        ' while the message box is open.
        Timer1.Stop()
        If MsgBox("Use the Bank Setup Wizard, or click on the Edit Wizard button to configure your cheque alignment easily." & vbNewLine & vbNewLine & _
                  "Click Yes to start configure the current bank's cheque using the Bank Setup Wizard.", _
                  MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, Application.ProductName) = vbYes Then
            My.Forms.frmBankSetupWizard.EditBank(BankID)
        End If
    End Sub

    Private Sub cboPrinterName_SelectedIndexChanged() Handles cboPrinterName.SelectedIndexChanged
        Dim intTempLoop As Integer
        Dim spTemp As System.Drawing.Printing.PaperSource


        ' Clearing first keeps sources from the previous printer from piling up.
        cboPaperSource.Items.Clear()
        SetPrinter(cboPrinterName.Text, PrintSample)

        ' The items are PaperSource objects, so the list shows each one's SourceName.
        cboPaperSource.DisplayMember = "SourceName"

        For intTempLoop = 0 To PrintSample.PrinterSettings.PaperSources.Count - 1
            spTemp = PrintSample.PrinterSettings.PaperSources(intTempLoop)
            cboPaperSource.Items.Add(spTemp)
        Next
    End Sub
End Class
