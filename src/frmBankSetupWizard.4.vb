Imports System.Drawing.Printing
Imports System.IO

Partial Public Class frmBankSetupWizard
    Inherits System.Windows.Forms.Form

    'Label array to store labels
    'Current page number
    'Next page number
    'Product picture array
    'Language Path
    'Bank cheque width
    'Bank cheque height

#Region " Header "

    ''' <summary>
    ''' Any runtime error in this handler jumps to eh and is shown as a message with its number,
    ''' description and the action name.
    ''' </summary>
    Private Sub btnPrintMockCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintMockCheque.Click
        On Error GoTo eh

        Cursor.Current = Cursors.WaitCursor

        mChequePrint.SetPrinter(cboPrinterName.Text, PrintMockCheque)
        PrintMockCheque.DocumentName = "Print Mock Cheque"

        'align it to A4 size
        PrintMockCheque.DefaultPageSettings.PaperSize = New PaperSize("A4", 827, 1169) '21cm = 827px, 29.7cm = 1169px
        PrintMockCheque.DefaultPageSettings.Landscape = False

        'load the preview page or we can use pd.print()
        PrintMockCheque.Print()

        Cursor.Current = Cursors.Default

        Exit Sub
eh:
        MsgBox("Error #: " & Err.Number.ToString & ControlChars.NewLine & "Error Desc: " & Err.Description & ControlChars.NewLine & "Print Mock Cheque", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Draws as many empty cheque outlines as fit down one A4 page, each with the field positions
    ''' taken from Labels, so the sheet can be cut out and used to test alignment.
    ''' </summary>
    Private Sub PrintMockCheque_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintMockCheque.PrintPage
        Dim objGraphic As Graphics = e.Graphics
        Dim ChequeHeight As Long
        Dim ChequeWidth As Long
        Dim BackMarginLeft As Long
        Dim BackMarginTop As Long

        ' These locals hide the form fields of the same name: Me.ChequeWidth and Me.ChequeHeight
        ' hold twips, while the locals hold printer units for drawing.
        ChequeWidth = fTwipsToPrinter(Me.ChequeWidth)
        ChequeHeight = fTwipsToPrinter(Me.ChequeHeight)

        'start printing with a margin
        BackMarginTop = fTwipsToPrinter(500)

        'no margin for left
        BackMarginLeft = 0

        ''draw a box for the heading - adjust the separate lines to make a margin feature -----

        '''print out the cheque size -----
        lblTemp.Text = txtBankName.Text & " (" & txtBankCode.Text & ")"
        lblTemp.Font = New Font("Arial", 12, FontStyle.Bold)
        ' lblTemp is used as a measuring label, so its size after this text and font are set
        ' decides where the next two header lines start.
        objGraphic.DrawString(lblTemp.Text, lblTemp.Font, Brushes.Black, 0, 0)

        objGraphic.DrawString("Cheque Height: " & txtChequeHeight.Value.ToString("0.00") & " " & lblMeasure1.Text & " Cheque Width: " & txtChequeWidth.Value.ToString("0.00") & " " & lblMeasure2.Text, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, BackMarginLeft + lblTemp.Width + 10, 5)
        objGraphic.DrawString("ezyCheque Mock Cheque for cheque printing location adjustment", New Font("Arial", 10, FontStyle.Regular), Brushes.Black, BackMarginLeft, lblTemp.Height + 5)

        '''make the margin longer to clearly separate the first header -----
        BackMarginTop += 20

        '''if user manual align set to below 29.7cm, cheque height not exceed the A4 paper margin -----
        Do Until (BackMarginTop + ChequeHeight) >= 1169
            '''draw a cheque sample to printer -----
            'draw a writing box
            objGraphic.DrawLine(Pens.Black, BackMarginLeft, BackMarginTop, ChequeWidth, BackMarginTop) 'top
            ' Outlines repeat down the page until the next one would reach 1169, the A4 height
            ' given to PaperSize. ChequeHeight must be above zero or BackMarginTop never grows and
            ' the loop never ends.
            objGraphic.DrawLine(Pens.Black, BackMarginLeft, BackMarginTop, BackMarginLeft, ChequeHeight + BackMarginTop) 'left
            objGraphic.DrawLine(Pens.Black, BackMarginLeft, BackMarginTop + ChequeHeight, ChequeWidth, ChequeHeight + BackMarginTop) 'bottom
            objGraphic.DrawLine(Pens.Black, ChequeWidth, BackMarginTop, ChequeWidth, BackMarginTop + ChequeHeight) 'right

            'draw a cheque sample
            objGraphic.DrawString("ezyCheque Bank", New Font("Arial", 14, FontStyle.Bold), Brushes.Black, BackMarginLeft + 8, BackMarginTop + 8)

            If cboDateType.SelectedIndex = 0 Then
                lblTemp.Text = "DATE :"
                lblTemp.Font = New Font("Arial", 11, FontStyle.Bold)
                ' lblTemp gets the caption and font before its width is read, so the caption ends
                ' at the field's left edge.
                objGraphic.DrawString("DATE :", Labels(0).Font, Brushes.Black, BackMarginLeft + Labels(0).Left - lblTemp.Width, Labels(0).Top + BackMarginTop)
                objGraphic.DrawLine(Pens.Black, BackMarginLeft + Labels(0).Left, BackMarginTop + Labels(0).Top + Labels(0).Height, BackMarginLeft + Labels(0).Left + Labels(0).Width, BackMarginTop + Labels(0).Top + Labels(0).Height)
            Else
                lblTemp.Text = "DATE :"
                lblTemp.Font = New Font("Arial", 11, FontStyle.Bold)
                objGraphic.DrawString("DATE :", Labels(5).Font, Brushes.Black, BackMarginLeft + Labels(5).Left - lblTemp.Width, Labels(5).Top + BackMarginTop)
                ' For the digit date types, one underline runs from the first digit box,
                ' Labels(5), to the last, Labels(12).
                objGraphic.DrawLine(Pens.Black, BackMarginLeft + Labels(5).Left, BackMarginTop + Labels(5).Top + Labels(5).Height, BackMarginLeft + Labels(12).Left + Labels(12).Width, BackMarginTop + Labels(12).Top + Labels(12).Height)
            End If
            lblTemp.Text = "PAY :"
            lblTemp.Font = New Font("Arial", 11, FontStyle.Bold)
            objGraphic.DrawString("PAY :", Labels(1).Font, Brushes.Black, BackMarginLeft + Labels(1).Left - lblTemp.Width, Labels(1).Top + BackMarginTop)
            objGraphic.DrawLine(Pens.Black, BackMarginLeft + Labels(1).Left, BackMarginTop + Labels(1).Top + Labels(1).Height, BackMarginLeft + Labels(1).Left + Labels(1).Width, BackMarginTop + Labels(1).Top + Labels(1).Height)

            objGraphic.DrawLine(Pens.Gray, BackMarginLeft + Labels(2).Left, BackMarginTop + Labels(2).Top, BackMarginLeft + Labels(2).Left, BackMarginTop + Labels(2).Top + Labels(2).Height) 'left
            objGraphic.DrawLine(Pens.Gray, BackMarginLeft + Labels(2).Left, BackMarginTop + Labels(2).Top, BackMarginLeft + Labels(2).Left + Labels(2).Width, BackMarginTop + Labels(2).Top) 'top
            objGraphic.DrawLine(Pens.Gray, BackMarginLeft + Labels(2).Left + Labels(2).Width, BackMarginTop + Labels(2).Top, BackMarginLeft + Labels(2).Left + Labels(2).Width, BackMarginTop + Labels(2).Top + Labels(2).Height) 'right
            objGraphic.DrawLine(Pens.Gray, BackMarginLeft + Labels(2).Left, BackMarginTop + Labels(2).Top + Labels(2).Height, BackMarginLeft + Labels(2).Left + Labels(2).Width, BackMarginTop + Labels(2).Top + Labels(2).Height) 'bottom

            ' '''draw a legal draw line -----
            Dim DrawLine As Long

            '''draw left vertical draw line -----
            DrawLine = 8
            ' The outer frame sits DrawLine units outside the amount box on every side. For
            ' example, a box at left 100 gives a frame line at 92.
            objGraphic.DrawLine(Pens.Black, BackMarginLeft + Labels(2).Left - DrawLine, BackMarginTop + Labels(2).Top - DrawLine, BackMarginLeft + Labels(2).Left - DrawLine, BackMarginTop + Labels(2).Top + Labels(2).Height + DrawLine)

            '''draw top horizontal draw line -----
            objGraphic.DrawLine(Pens.Black, BackMarginLeft + Labels(2).Left - DrawLine, BackMarginTop + Labels(2).Top - DrawLine, BackMarginLeft + Labels(2).Left + Labels(2).Width + DrawLine, BackMarginTop + Labels(2).Top - DrawLine)

            '''draw right vertical draw line -----
            objGraphic.DrawLine(Pens.Black, BackMarginLeft + Labels(2).Left + Labels(2).Width + DrawLine, BackMarginTop + Labels(2).Top - DrawLine, BackMarginLeft + Labels(2).Left + Labels(2).Width + DrawLine, BackMarginTop + Labels(2).Top + Labels(2).Height + DrawLine)

            '''draw bottom horizontal draw line -----
            objGraphic.DrawLine(Pens.Black, BackMarginLeft + Labels(2).Left - DrawLine, BackMarginTop + Labels(2).Top + Labels(2).Height + DrawLine, BackMarginLeft + Labels(2).Left + Labels(2).Width + DrawLine, BackMarginTop + Labels(2).Top + Labels(2).Height + DrawLine)

            lblTemp.Text = "$$ :"
            lblTemp.Font = New Font("Arial", 11, FontStyle.Bold)
            objGraphic.DrawString("$$ :", Labels(3).Font, Brushes.Black, BackMarginLeft + Labels(3).Left - lblTemp.Width, Labels(3).Top + BackMarginTop)
            objGraphic.DrawLine(Pens.Black, BackMarginLeft + Labels(3).Left, BackMarginTop + Labels(3).Top + Labels(3).Height, BackMarginLeft + Labels(3).Left + Labels(3).Width, BackMarginTop + Labels(3).Top + Labels(3).Height)
            objGraphic.DrawLine(Pens.Black, BackMarginLeft + Labels(4).Left, BackMarginTop + Labels(4).Top + Labels(4).Height, BackMarginLeft + Labels(4).Left + Labels(4).Width, BackMarginTop + Labels(4).Top + Labels(4).Height)

            '''print a note about the mock cheque -----
            objGraphic.DrawString("* This mock cheque is for your use to adjust the cheque printing alignment.", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, BackMarginLeft + 5, BackMarginTop + ChequeHeight - 35)
            objGraphic.DrawString("* Cut this mock cheque out and test print until you get the perfect alignment for your printer.", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, BackMarginLeft + 5, BackMarginTop + ChequeHeight - 20)

            '''jump a line if can print more than 1 to separate cheque print out -----
            BackMarginTop += ChequeHeight
        Loop
    End Sub

    ''' <summary>
    ''' Fills the field labels with sample data, prints one sample cheque with the chosen paper,
    ''' tray and nudge, then puts the labels back.
    ''' </summary>
    Private Sub btnPrintSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSample.Click
        On Error GoTo eh

        Cursor.Current = Cursors.WaitCursor

        'show the aiming guide
        pan3AdjustFields.SendToBack()
        pan3AdjustFields.Visible = True

        Dim i As Integer
        ' VB array bounds are upper indexes, so these hold 13 entries for Labels(0) to Labels(12).
        ' Labels 13 and 14 are neither saved nor printed here.
        Dim OriText(12) As String
        Dim OriTop(12) As Integer
        Dim OriLeft(12) As Integer

        'save the original values of the labels
        For i = 0 To 12
            OriText(i) = Labels(i).Text
            OriLeft(i) = Labels(i).Left
            OriTop(i) = Labels(i).Top
        Next

        'insert a sample text to the print out
        Labels(1).Text = "CHEQUE WRITER"
        Labels(2).Text = "123,456,789.00"

        'Loads Labels labels with collected date and date format
        mChequePrint.InsertDate(cboDateType.SelectedIndex, Today, frmMain.DateFormat, Labels)

        'Loads amount in words
        mChequePrint.ShowWord(LanguagePath(cboLanguage.SelectedIndex), True, Labels, lblTemp, cboSecureStyle.SelectedIndex, txtSecureChar.Text)

        'Inserts secure amount style to Labels
        mChequePrint.SetSecureField(cboSecureStyle.SelectedIndex, txtSecureChar.Text, Labels, lblTemp)

        mChequePrint.SetPrinter(cboPrinterName.Text, PrintSample)
        PrintSample.DocumentName = "Print sample cheque"

        'align it to A4 size
        Select Case cbo4PaperSize.SelectedIndex
            Case 0 'A4
                PrintSample.DefaultPageSettings.PaperSize = New PaperSize("A4", 827, 1169) '21cm = 827px, 29.7cm = 1169px

                'align it based on radiobutton selection
                If radioLandscape.Checked = True Then
                    PrintSample.DefaultPageSettings.Landscape = False
                Else
                    PrintSample.DefaultPageSettings.Landscape = True
                End If
            Case 1 'cheque size
                If radioLandscape.Checked = True Then
                    ' For cheque-size paper, landscape uses width by height with Landscape False,
                    ' and portrait swaps the two sizes and sets Landscape True.
                    PrintSample.DefaultPageSettings.PaperSize = New PaperSize("Custom size", fTwipsToPrinter(ChequeWidth), fTwipsToPrinter(ChequeHeight))
                    PrintSample.DefaultPageSettings.Landscape = False
                Else
                    PrintSample.DefaultPageSettings.PaperSize = New PaperSize("Custom size", fTwipsToPrinter(ChequeHeight), fTwipsToPrinter(ChequeWidth))
                    PrintSample.DefaultPageSettings.Landscape = True
                End If
        End Select

        'select paper tray selected
        If cbo1PaperSource.SelectedIndex <> -1 Then
            ' The tray index is used directly on PaperSources, so the tray list must be in the
            ' same order as the sources of the printer set on this document.
            PrintSample.DefaultPageSettings.PaperSource = PrintSample.PrinterSettings.PaperSources(cbo1PaperSource.SelectedIndex)
        End If

        'load the preview page or we can use pd.print()
        PrintSample.Print()

        'retain back all value back, also after a failed print
RestoreLabels:
        For i = 0 To 12
            ' PrintPage rewrote Top and Left in printer units and the text was replaced with
            ' sample data, so the on-screen layout is put back only after Print returns.
            Labels(i).Text = OriText(i)
            Labels(i).Top = OriTop(i)
            Labels(i).Left = OriLeft(i)
        Next

        pan3AdjustFields.Visible = False

        Cursor.Current = Cursors.Default

        Exit Sub
eh:
        MsgBox("Error #: " & Err.Number.ToString & ControlChars.NewLine & "Error Desc: " & Err.Description & ControlChars.NewLine & "Print Sample", MsgBoxStyle.Exclamation)
        Resume RestoreLabels
    End Sub

    ''' <summary>
    ''' Each position goes from pixels to twips, gets the nudge (txtTop or txtLeft times MScale)
    ''' added, and goes back to printer units. Labels are changed in place, so the caller must
    ''' restore them.
    ''' </summary>
    Private Sub PrintSample_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintSample.PrintPage
        Dim objGraphic As Graphics = e.Graphics
        Dim i As Integer

        For i = 0 To 12
            '''calculate the adjust top, left value from twips to pixels and from pixels to twips -----
            Labels(i).Top = fTwipsToPrinter(CLng(fPixelsToTwips(Labels(i).Top, e_Vertical, Me) + (txtTop.Value * MScale)))
            Labels(i).Left = fTwipsToPrinter(CLng(fPixelsToTwips(Labels(i).Left, e_Horizontal, Me) + (txtLeft.Value * MScale)))
        Next

        '''print the Label(0) to (12) - date, amounts, recipient and amount in words -----
        mChequePrint.PrintCheque(cboDateType.SelectedIndex, True, Labels, PageOrientation.Portrait, fTwipsToPrinter(ChequeHeight), objGraphic, PrintSample)
    End Sub

#End Region

#Region " Body -> Page 3 "

    Private Sub btn4Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4Up.Click
        'align the adjust position by minus the current position of textTop
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            ' In centimetres one press moves 0.1, otherwise 0.05.
            ' NumericUpDown raises an error if the result passes its Minimum or Maximum.
            txtTop.Value -= 0.1
        Else
            txtTop.Value -= 0.05
        End If
    End Sub

    Private Sub btn4Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4Down.Click
        'align the adjust position by add the current position of textTop
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            txtTop.Value += 0.1
        Else
            txtTop.Value += 0.05
        End If
    End Sub

    Private Sub btn4Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4Left.Click
        'align the adjust position by minus the current position of textLeft
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            txtLeft.Value -= 0.1
        Else
            txtLeft.Value -= 0.05
        End If
    End Sub

    Private Sub btn4Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4Right.Click
        'align the adjust position by add the current position of textLeft
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            txtLeft.Value += 0.1
        Else
            txtLeft.Value += 0.05
        End If
    End Sub

    Private Sub btnTopLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopLeft.Click
        'textbox value are saved in Pixels format
        InsertLeft(0)
        InsertTop(0)
    End Sub

    Private Sub btnTopMiddle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopMiddle.Click
        'textbox value are saved in Pixels format
        InsertTop(0)
        ' Centres the cheque horizontally. For example, paper 300 wide and cheque 200 wide gives
        ' (100 / 2) * 10 = 500.
        InsertLeft(CLng(((picPaper.Width - lblCheque.Width) / 2) * 10))
    End Sub

    Private Sub btnTopRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopRight.Click
        'textbox value are saved in Pixels format
        InsertTop(0)
        ' Aligns the cheque's right edge with the paper's right edge. The value is negative when
        ' the cheque is wider than the paper.
        InsertLeft((picPaper.Width - lblCheque.Width) * 10)
    End Sub

    Private Sub btnMiddleLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMiddleLeft.Click
        'textbox value are saved in Pixels format
        InsertTop(CLng(((picPaper.Height - lblCheque.Height) / 2) * 10))
        InsertLeft(0)
    End Sub

    Private Sub btnMiddleRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMiddleRight.Click
        'textbox value are saved in Pixels format
        InsertTop(CLng(((picPaper.Height - lblCheque.Height) / 2) * 10))
        InsertLeft((picPaper.Width - lblCheque.Width) * 10)
    End Sub

    Private Sub btnBottomLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomLeft.Click
        'textbox value are saved in Pixels format
        InsertTop((picPaper.Height - lblCheque.Height) * 10)
        InsertLeft(0)
    End Sub

    Private Sub btnBottomMiddle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomMiddle.Click
        'textbox value are saved in Pixels format
        InsertTop((picPaper.Height - lblCheque.Height) * 10)
        InsertLeft(CLng(((picPaper.Width - lblCheque.Width) / 2) * 10))
    End Sub

    Private Sub btnBottomRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomRight.Click
        'textbox value are saved in Pixels format
        InsertTop((picPaper.Height - lblCheque.Height) * 10)
        InsertLeft((picPaper.Width - lblCheque.Width) * 10)
    End Sub

    ''' <summary>
    ''' Each guide sets the orientation first and then reuses a position button. Guides 0 and 4 give
    ''' the same result.
    ''' </summary>
    Private Sub cboLocGuide_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocGuide.SelectedIndexChanged
        Select Case cboLocGuide.SelectedIndex
            Case 0 'Dot Matrix Printer - Portrait
                radioPortrait.Checked = True
                btnBottomLeft_Click(sender, e)
            Case 1 'Dot Matrix Printer - Landscape
                radioLandscape.Checked = True
                btnTopLeft_Click(sender, e)
            Case 2 'Laser Printer - Portrait (Left Print First)
                radioPortrait.Checked = True
                btnMiddleLeft_Click(sender, e)
            Case 3 'Laser Printer - Portrait (Right Print First)
                radioPortrait.Checked = True
                btnMiddleRight_Click(sender, e)
            Case 4 'Inkjet Printer - Portrait
                radioPortrait.Checked = True
                btnBottomLeft_Click(sender, e)
        End Select
    End Sub

    Private Sub cboSecureStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSecureStyle.SelectedIndexChanged
        SetSecureStyle(cboSecureStyle.SelectedIndex)
    End Sub

    Private Sub txtSecureChar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSecureChar.TextChanged
        SetSecureStyle(cboSecureStyle.SelectedIndex)
    End Sub

#End Region

    ''' <summary>
    ''' The preview texts are reset first because InsertSecureChar adds to the existing text.
    ''' Without the reset, padding would pile up on every change. Index 0, None, leaves them plain.
    ''' </summary>
    Private Sub SetSecureStyle(ByVal SecStyle As Integer)
        lblSecRecipient.Text = "Recipient"
        lblSecWord.Text = "One Only"
        lblSecAmount.Text = "1.00"

        Select Case SecStyle
            Case 1 'Style 1
                InsertSecureChar(lblSecWord, txtSecureChar.Text, "L"c, 8)
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "L"c, 6)
            Case 2 'Style 2
                InsertSecureChar(lblSecWord, txtSecureChar.Text, "L"c, 8)
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "R"c, 6)
            Case 3 'Style 3
                InsertSecureChar(lblSecWord, txtSecureChar.Text, "L"c, 8)
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "C"c, 6)
            Case 4 'Style 4
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "L"c, 6)
            Case 5 'Style 5
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "R"c, 6)
            Case 6 'Style 6
                InsertSecureChar(lblSecAmount, txtSecureChar.Text, "C"c, 6)
        End Select
    End Sub

    ''' <summary>
    ''' Pads TempLabel with SecureCharLength copies of SecureChar. With "1.00", "*" and 6: L gives
    ''' "1.00******", R gives "******1.00", and C gives "***1.00***". An empty SecureChar leaves the
    ''' text unchanged.
    ''' </summary>
    Private Sub InsertSecureChar(ByVal TempLabel As Label, ByVal SecureChar As String, ByVal LabelAlign As Char, ByVal SecureCharLength As Integer)
        Dim i As Integer

        Select Case LabelAlign
            Case "L"c
                For i = 1 To SecureCharLength
                    TempLabel.Text += SecureChar
                Next
            Case "C"c
                ' Only even lengths (6 and 8) are passed, so the halving is exact.
                For i = 1 To SecureCharLength / 2
                    TempLabel.Text = SecureChar & TempLabel.Text & SecureChar
                Next
            Case "R"c
                For i = 1 To SecureCharLength
                    TempLabel.Text = SecureChar & TempLabel.Text
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Fills the lists and builds the dynamic controls. Pictures must already have 8 slots and
    ''' Labels 15, because elements are assigned here without ReDim.
    ''' </summary>
    Private Sub InitializeForm()
        Dim i As Integer

        ' "[Default]" comes first, so each printer's combo index is one more than its index in
        ' InstalledPrinters.
        cboPrinterName.Items.Add("[Default]")
        For i = 0 To PrinterSettings.InstalledPrinters.Count - 1
            cboPrinterName.Items.Add(PrinterSettings.InstalledPrinters(i))
        Next

        'load the clang language files into LanguagePath
        Dim LanguageFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(Application.StartupPath & "\clang")
        ' ReDim gives Count + 1 slots, and the last one stays Nothing. Index i here matches combo
        ' index i because both are filled in the same loop.
        ReDim LanguagePath(LanguageFiles.Count)

        'Populate the language list
        'Add the language name to combo box
        For i = 0 To LanguageFiles.Count - 1
            cboLanguage.Items.Add(mString.ReadLanguageTitle(LanguageFiles(i)))
            LanguagePath(i) = LanguageFiles(i)
        Next

        'Put and load the pictures arrays into picCheque picturebox
        picCheque.Controls.Add(lblDragBox)

        For i = 0 To 7
            ' Tag holds the array index, the same as for Labels below.
            Pictures(i) = New PictureBox 'Create new array of Pictures on Memory, 0 to 7
            Pictures(i).Left = 0 'Set the Pictures(i) to the left top of the frame
            Pictures(i).Top = 0
            Pictures(i).Visible = False 'Set the Pictures(i) to invisible mode
            Pictures(i).BackColor = Color.MediumPurple 'Set the pictures background color
            Pictures(i).Height = 6 'Set the height for the Pictures
            Pictures(i).Width = 6 'Set the width for the Pictures
            Pictures(i).Tag = i
            picCheque.Controls.Add(Pictures(i)) 'Add the Pictures(i) captured objects into the container
            AddHandler Pictures(i).MouseDown, AddressOf PictureMouseDownEventProc
            AddHandler Pictures(i).MouseMove, AddressOf PictureMouseMoveEventProc
            AddHandler Pictures(i).MouseUp, AddressOf PictureMouseUpEventProc
        Next

        Dim ControlName() As String = New String() {"- Date -", "- Recipient -", "- Amount -", "- Amount in Word #1 -", "- Amount in Word #2 -", "D1", "D2", "M1", "M2", "Y1", "Y2", "Y3", "Y4", "- Company Name/Memo -", "- Recipient 2 -"}

        'Add the dynamic labels into this label array
        'Locate at the top left of the picture box
        For i = 0 To 14
            ' Indexes have fixed meanings from ControlName: 0 date, 1 recipient, 2 amount, 3 and 4
            ' amount in words, 5 to 12 the date digit boxes D1 to Y4, 13 company name or memo, and
            ' 14 recipient 2.
            Labels(i) = New Label 'Create new array of Labels on Memory, 0 to 14
            Labels(i).Left = 0 'Set the Labels(i) to the left top of the picture box
            Labels(i).Top = 0
            Labels(i).Name = "Label" & i 'Set the name to Labels(i) to identify the index (i)
            Labels(i).Text = ControlName(i) 'Set the text to Labels(i) to identify the index (i)
            Labels(i).BackColor = Color.White 'Set the labels background color
            Labels(i).TextAlign = ContentAlignment.MiddleCenter 'Set the text in labels center align
            Labels(i).BorderStyle = BorderStyle.FixedSingle 'Set the labels border on
            Labels(i).Tag = i 'Set the Label Tag to (i)
            picCheque.Controls.Add(Labels(i)) 'Add the Labels(i) captured objects into the container
            ' These replace the alignment and back colour set above, so labels end up TopCenter
            ' and Transparent.
            Labels(i).TextAlign = ContentAlignment.TopCenter
            Labels(i).BackColor = Color.Transparent

            AddHandler Labels(i).MouseDown, AddressOf LabelMouseDownEventProc
            AddHandler Labels(i).MouseMove, AddressOf LabelMouseMoveEventProc
            AddHandler Labels(i).MouseUp, AddressOf LabelMouseUpEventProc
            AddHandler Labels(i).MouseDoubleClick, AddressOf LabelMouseDoubleClickEventProc
            AddHandler Labels(i).GotFocus, AddressOf LabelGotFocusEventProc
            AddHandler Labels(i).LostFocus, AddressOf LabelLostFocusEventProc
        Next i

        'hide the last label
        Labels(14).Text = ""
        Labels(14).Visible = False

        'load the Date Type
        cboDateType.Items.Add("Date - Normal")
        cboDateType.Items.Add("Date - ddMMyy")
        cboDateType.Items.Add("Date - ddMMyyyy")

        'default measurement
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            radioCM.Checked = True
        Else
            radioInches.Checked = True
        End If

        'load the template files
        radio2SelectTemplate.Checked = True
        ' GetFiles raises an error if the Bank Files folder is missing, and this method does not
        ' catch it.
        Dim oDir As New DirectoryInfo(Application.StartupPath & "\Bank Files")
        Dim oFile As FileInfo()
        oFile = oDir.GetFiles()

        For Each oSubFile As FileInfo In oFile
            ' Page 2 appends SelectedItem.ToString to the Bank Files folder path, so each item's
            ' text must be the bare file name.
            lbTemplateFile.Items.Add(oSubFile.Name)
        Next

        'Load the Location Guide combobox data
        cboLocGuide.Items.Add("Dot Matrix Printer - Portrait")
        cboLocGuide.Items.Add("Dot Matrix Printer - Landscape")
        cboLocGuide.Items.Add("Laser Printer - Portrait (Left Print First)")
        cboLocGuide.Items.Add("Laser Printer - Portrait (Right Print First)")
        cboLocGuide.Items.Add("Inkjet Printer - Portrait")

        'load the paper size
        cbo4PaperSize.Items.Add("A4")
        cbo4PaperSize.Items.Add("Cheque Size")
        ' A4 is the default, matching case 0 of the paper-size choice when printing a sample.
        cbo4PaperSize.SelectedIndex = 0

        'Loads secure amount combo box
        cboSecureStyle.Items.Add("None")
        ' Item order must match the case numbers in SetSecureStyle and the index passed to
        ' mChequePrint.
        cboSecureStyle.Items.Add("Style 1")
        cboSecureStyle.Items.Add("Style 2")
        cboSecureStyle.Items.Add("Style 3")
        cboSecureStyle.Items.Add("Style 4")
        cboSecureStyle.Items.Add("Style 5")
        cboSecureStyle.Items.Add("Style 6")
    End Sub

    ''' <summary>
    ''' Checks the current page before moving on. Page 1 needs bank name, code and cheque number,
    ''' and focuses the first empty one. Page 2 imports the chosen template and sets NextPage to 4
    ''' on success. Other pages always pass.
    ''' </summary>
    Private Function ValidatePage() As Boolean
        Dim IsValid As Boolean = True
        Dim BankFilePath As String
        Select Case CurrentPage
            Case 1
                If txtBankName.Text = "" Then
                    MsgBox("No empty Bank Name is allowed.", MsgBoxStyle.Exclamation, "Data validation")
                    txtBankName.Focus()
                    IsValid = False
                ElseIf txtBankCode.Text = "" Then
                    MsgBox("No empty Bank Code is allowed.", MsgBoxStyle.Exclamation, "Data validation")
                    txtBankCode.Focus()
                    IsValid = False
                ElseIf txtChequeNo.Text = "" Then
                    MsgBox("No empty Cheque number is allowed.", MsgBoxStyle.Exclamation, "Data validation")
                    txtChequeNo.Focus()
                    IsValid = False
                Else
                    IsValid = True
                End If
            Case 2
                If radio2SelectTemplate.Checked = True Then

                    ' Either a list selection or an imported path is enough to continue. If the
                    ' template option is not checked, page 2 passes without importing.
                    If lbTemplateFile.SelectedIndex = -1 And lbl2TemplateFilePath.Text = "" Then
                        MsgBox("Please select a template or import from a file to proceed.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Application.ProductName)
                        IsValid = False
                    Else
                        ' An imported file path takes precedence over a list selection.
                        If lbl2TemplateFilePath.Text <> "" Then
                            BankFilePath = lbl2TemplateFilePath.Text
                        Else
                            BankFilePath = Application.StartupPath & "\Bank Files\" & lbTemplateFile.SelectedItem.ToString
                        End If

                        If ImportBank(BankFilePath) = True Then
                            NextPage = 4
                        Else
                            'When open file failed
                            MsgBox("Opening ezyCheque Bank File failed.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Application.ProductName)
                            IsValid = False
                        End If
                    End If
                End If
            Case 3
        End Select
        Return IsValid
    End Function

End Class
