''' <summary>
''' Lets the user choose where a cheque sits on its paper, as an offset from the paper's top-left
''' corner, and shows it in a preview drawn at one tenth of full pixel size. Stored twip values from
''' frmBankSetup become pixels, then centimetres or inches in txtTop and txtLeft; each change to
''' those boxes moves lblCheque in the preview, and OK turns them back into twips and writes them to
''' frmBankSetup. The orientation, paper size and alignment controls all feed InsertTop and
''' InsertLeft, which take full-scale pixels. Print Sample rewrites frmBankSetup's thirteen labels
''' for one printout, shifts them by the offset while printing and then restores them.
''' </summary>
Public Class frmChequeLocation
    Dim Orientation As Integer

    Private Sub frmChequeLocation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'add paper size selection box
        cboPaperSize.Items.Add("A4")
        cboPaperSize.Items.Add("Cheque Size")
        ' Setting Text selects a matching item, which raises cboPaperSize_SelectedIndexChanged and
        ' zeroes the top offset; the stored offsets are applied at the end of this method so that
        ' they win over such resets.
        cboPaperSize.Text = frmBankSetup.PaperSize

        ' Setting Checked raises the CheckedChanged handlers below, which redraw the paper and
        ' also reset the top offset.
        If frmBankSetup.ChequeOrientation = PageOrientation.Landscape Then
            radioLandscape.Checked = True
        Else : radioPortrait.Checked = True
        End If

        ShowChequeOrientation()

        ' The cheque label is sized at one tenth of its full-scale pixel size, matching picPaper;
        ' only the unit captions differ between the branches.
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            lblCheque.Width = mGraphic.fTwipsToPixels((frmBankSetup.ChequeWidth), e_Horizontal, Me) / 10
            lblCheque.Height = mGraphic.fTwipsToPixels((frmBankSetup.ChequeHeight), e_Horizontal, Me) / 10
            lblMeasure1.Text = "CM"
            lblMeasure2.Text = "CM"
        Else
            lblCheque.Width = mGraphic.fTwipsToPixels((frmBankSetup.ChequeWidth), e_Horizontal, Me) / 10
            lblCheque.Height = mGraphic.fTwipsToPixels((frmBankSetup.ChequeHeight), e_Horizontal, Me) / 10

            lblMeasure1.Text = "Inches"
            lblMeasure2.Text = "Inches"
        End If

        ' InsertTop and InsertLeft expect full-scale pixels, so the stored twips are converted
        ' first, and these calls must come after the event-driven InsertTop(0) calls above.
        InsertTop(mGraphic.fTwipsToPixels((frmBankSetup.ChequeTop), e_Vertical, Me))
        InsertLeft(mGraphic.fTwipsToPixels((frmBankSetup.ChequeLeft), e_Horizontal, Me))

    End Sub

    Private Sub radioPortrait_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioPortrait.CheckedChanged
        ' Switching radios raises this handler for both buttons; the top offset is zeroed because
        ' the paper's dimensions may have changed.
        ShowChequeOrientation()
        InsertTop(0)
    End Sub

    Private Sub radioLandscape_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioLandscape.CheckedChanged
        ShowChequeOrientation()
        InsertTop(0)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            ' There are 567 twips per centimetre and 1440 per inch; for example 2.5 cm gives
            ' 1417.5, which CLng rounds half to even, giving 1418.
            frmBankSetup.ChequeTop = CLng(txtTop.Value * 567)
            frmBankSetup.ChequeLeft = CLng(txtLeft.Value * 567)
        Else
            frmBankSetup.ChequeTop = CLng(txtTop.Value * 1440)
            frmBankSetup.ChequeLeft = CLng(txtLeft.Value * 1440)
        End If

        If radioLandscape.Checked Then
            frmBankSetup.ChequeOrientation = PageOrientation.Landscape
        Else
            frmBankSetup.ChequeOrientation = PageOrientation.Portrait
        End If

        frmBankSetup.PaperSize = cboPaperSize.Text
        ' SetChequeLocation is called only after top, left, orientation and paper size have all
        ' been written.
        frmBankSetup.SetChequeLocation()

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtTop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.ValueChanged
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            ' The value goes to twips, then to pixels, then to one tenth for the preview; for
            ' example 1 inch becomes 1440 twips before conversion.
            lblCheque.Top = mGraphic.fTwipsToPixels(CLng(txtTop.Value * 567), e_Horizontal, Me) / 10
        Else
            lblCheque.Top = mGraphic.fTwipsToPixels(CLng(txtTop.Value * 1440), e_Horizontal, Me) / 10
        End If


    End Sub


    Private Sub txtLeft_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.ValueChanged
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            lblCheque.Left = mGraphic.fTwipsToPixels(CLng(txtLeft.Value * 567), e_Horizontal, Me) / 10
        Else
            lblCheque.Left = mGraphic.fTwipsToPixels(CLng(txtLeft.Value * 1440), e_Horizontal, Me) / 10
        End If

    End Sub

    Private Sub btnPrintSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSample.Click
        ' Any error jumps to L0, which reports it and resumes at Restore so the labels get back
        ' their saved text and positions.
        On Error GoTo L0

        'declare variables
        Dim SampleName(12) As String
        Dim SampleTop(12), SampleLeft(12) As Integer
        Dim j As Integer

        'save current cheque's fields name, top and left
        Cursor.Current = Cursors.WaitCursor
        ' Indices 0 to 12 cover the thirteen labels that this method and PrintSample_PrintPage
        ' change; a VB array declared (12) holds thirteen entries.
        For j = 0 To 12
            SampleName(j) = frmBankSetup.Labels(j).Text
            SampleLeft(j) = frmBankSetup.Labels(j).Left
            SampleTop(j) = frmBankSetup.Labels(j).Top
        Next


        'setting sample cheque's fields
        frmBankSetup.Labels(1).Text = "CHEQUE WRITER"
        frmBankSetup.Labels(2).Text = "123,456,789.00"

        'display date field of sample cheque
        InsertDate(frmBankSetup.cboDateType.SelectedIndex, Today, frmMain.DateFormat, frmBankSetup.Labels)

        'Show word on sample cheque with the selected language
        ShowWord(frmBankSetup.LanguagePath(frmBankSetup.cboLanguage.SelectedIndex), True, frmBankSetup.Labels, frmBankSetup.lblTemp, frmBankSetup.cboSecureStyle.SelectedIndex, frmBankSetup.txtSecureChar.Text)
        SetSecureField(frmBankSetup.cboSecureStyle.SelectedIndex, frmBankSetup.txtSecureChar.Text, frmBankSetup.Labels, frmBankSetup.lblTemp)

        'Set printer and its settings
        SetPrinter(frmBankSetup.cboPrinterName.Text, PrintSample)

        'initialize print document's name
        PrintSample.DocumentName = "Print sample cheque"

        'Sets the paper size for printing. 
        Select Case cboPaperSize.SelectedIndex
            'A4
            Case 0
                ' PaperSize takes hundredths of an inch, so A4 is 8.27 by 11.69 inches; a
                ' landscape cheque is printed on an upright page, matching the preview drawn in
                ' ShowChequeOrientation.
                PrintSample.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 827, 1169)
                If radioLandscape.Checked Then
                    PrintSample.DefaultPageSettings.Landscape = False
                Else : PrintSample.DefaultPageSettings.Landscape = True
                End If
            Case 1
                If radioLandscape.Checked Then
                    ' A landscape cheque uses width by height with Landscape off; a portrait
                    ' cheque swaps the two dimensions and turns Landscape on.
                    PrintSample.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("Custom size", mGraphic.fTwipsToPrinter(frmBankSetup.ChequeWidth), mGraphic.fTwipsToPrinter(frmBankSetup.ChequeHeight))
                    PrintSample.DefaultPageSettings.Landscape = False
                Else
                    PrintSample.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("Custom size", mGraphic.fTwipsToPrinter(frmBankSetup.ChequeHeight), mGraphic.fTwipsToPrinter(frmBankSetup.ChequeWidth))
                    PrintSample.DefaultPageSettings.Landscape = True
                End If
        End Select

        'Sets the paper source for the printer to use to load paper. 
        If frmBankSetup.cboPaperSource.SelectedIndex <> -1 Then
            ' The combo's index is used directly as an index into the printer's PaperSources, so
            ' both lists must be in the same order.
            PrintSample.DefaultPageSettings.PaperSource = PrintSample.PrinterSettings.PaperSources(frmBankSetup.cboPaperSource.SelectedIndex)
        End If


        ' Printing runs PrintSample_PrintPage. The restore loop below runs after Print() returns,
        ' and after the error message when the sample fails.
        PrintSample.Print()

        'put back saved content of cheque's fields
Restore:
        ' This undoes the sample texts and the position shifts that PrintSample_PrintPage writes
        ' into the labels.
        For j = 0 To 12
            frmBankSetup.Labels(j).Text = SampleName(j)
            frmBankSetup.Labels(j).Top = SampleTop(j)
            frmBankSetup.Labels(j).Left = SampleLeft(j)
        Next
        Cursor.Current = Cursors.Default
        Exit Sub
L0:
        MsgBox("Error #: " & Err.Number.ToString() & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Print Sample", MsgBoxStyle.Exclamation, Nothing)
        Resume Restore
    End Sub

    Private Sub PrintSample_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintSample.PrintPage
        Dim g As System.Drawing.Graphics = e.Graphics
        Dim i As Integer

        'Get real time of top and left index from field number 0 to 12
        For i = 0 To 12
            ' Each label's pixel position is converted to twips, offset by the box value times
            ' MScale, then converted to printer units and written back into the label itself.
            frmBankSetup.Labels(i).Top = mGraphic.fTwipsToPrinter(CLng(mGraphic.fPixelsToTwips(frmBankSetup.Labels(i).Top, e_Vertical, frmBankSetup) + (txtTop.Value * mGraphic.MScale)))
            frmBankSetup.Labels(i).Left = mGraphic.fTwipsToPrinter(CLng(mGraphic.fPixelsToTwips(frmBankSetup.Labels(i).Left, e_Horizontal, frmBankSetup) + (txtLeft.Value * mGraphic.MScale)))
        Next

        'Sends instructions for printing
        PrintCheque(frmBankSetup.cboDateType.SelectedIndex, True, frmBankSetup.Labels, PageOrientation.Portrait, mGraphic.fTwipsToPrinter(frmBankSetup.ChequeHeight), g, PrintSample)
    End Sub

    Private Sub btnTopLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopLeft.Click
        InsertLeft(0)
        InsertTop(0)
    End Sub


    Private Sub btnTopMiddle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopMiddle.Click
        InsertTop(0)
        ' Preview pixels are multiplied by 10 to get full-scale pixels; for example paper 80 and
        ' cheque 60 give (20 / 2) * 10 = 100.
        InsertLeft(CLng(((picPaper.Width - lblCheque.Width) / 2) * 10))
    End Sub

    Private Sub btnTopRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopRight.Click
        InsertTop(0)
        ' The right edge puts the whole spare preview width to the cheque's left, again scaled by
        ' 10.
        InsertLeft(CLng(picPaper.Width - lblCheque.Width) * 10)
    End Sub

    Private Sub btnMiddleLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMiddleLeft.Click
        ' Vertical centring uses half the spare preview height, scaled by 10.
        InsertTop(CLng(((picPaper.Height - lblCheque.Height) / 2) * 10))
        InsertLeft(0)
    End Sub

    Private Sub btnMiddleRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMiddleRight.Click
        InsertTop(CLng(((picPaper.Height - lblCheque.Height) / 2) * 10))
        InsertLeft(CLng(picPaper.Width - lblCheque.Width) * 10)

    End Sub

    Private Sub btnBottomLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomLeft.Click
        ' The bottom edge puts all the spare preview height above the cheque.
        InsertTop(CLng(picPaper.Height - lblCheque.Height) * 10)
        InsertLeft(0)

    End Sub

    Private Sub btnBottomMiddle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomMiddle.Click
        InsertTop(CLng(picPaper.Height - lblCheque.Height) * 10)
        InsertLeft(CLng(((picPaper.Width - lblCheque.Width) / 2) * 10))
    End Sub

    Private Sub btnBottomRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomRight.Click
        InsertTop(CLng(picPaper.Height - lblCheque.Height) * 10)
        InsertLeft(CLng(picPaper.Width - lblCheque.Width) * 10)

    End Sub

    Private Sub InsertTop(ByVal lTop As Int64)
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            ' Pixels become twips, then centimetres, rounded to two decimals; for example 850
            ' twips / 567 = 1.499, stored as 1.50. Setting Value raises txtTop_ValueChanged, which
            ' moves the preview.
            txtTop.Value = CDec(Format(((mGraphic.fPixelsToTwips(lTop, e_Vertical, Me)) / 567), "0.00"))
        Else
            txtTop.Value = CDec(Format(((mGraphic.fPixelsToTwips(lTop, e_Vertical, Me)) / 1440), "0.00"))
        End If
    End Sub

    Private Sub InsertLeft(ByVal lLeft As Int64)
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            ' Same conversion as InsertTop, on the horizontal axis, feeding txtLeft_ValueChanged.
            txtLeft.Value = CDec(Format(((mGraphic.fPixelsToTwips(lLeft, e_Horizontal, Me)) / 567), "0.00"))
        Else
            txtLeft.Value = CDec(Format(((mGraphic.fPixelsToTwips(lLeft, e_Horizontal, Me)) / 1440), "0.00"))
        End If
    End Sub

    Private Sub ShowChequeOrientation()
        'Shows the cheque orientation
        If (radioLandscape.Checked) Then
            picLandscape.Visible = True
            picPortrait.Visible = False

            'display current paper's setting
            Select Case cboPaperSize.SelectedIndex
                'A4
                Case 0
                    ' A4 in twips, upright, at one tenth scale for a landscape cheque.
                    picPaper.Width = mGraphic.fTwipsToPixels(11909, e_Horizontal, Me) / 10
                    picPaper.Height = mGraphic.fTwipsToPixels(16834, e_Vertical, Me) / 10
                Case 1
                    picPaper.Width = mGraphic.fTwipsToPixels(frmBankSetup.ChequeWidth, e_Horizontal, Me) / 10
                    picPaper.Height = mGraphic.fTwipsToPixels(frmBankSetup.ChequeHeight, e_Vertical, Me) / 10
            End Select

        ElseIf (radioPortrait.Checked) Then
            picPortrait.Visible = True
            picLandscape.Visible = False


            'display current paper's setting
            Select Case cboPaperSize.SelectedIndex
                'A4
                Case 0
                    ' A portrait cheque shows A4 turned on its side, with width and height
                    ' swapped.
                    picPaper.Width = mGraphic.fTwipsToPixels(16834, e_Horizontal, Me) / 10
                    picPaper.Height = mGraphic.fTwipsToPixels(11909, e_Vertical, Me) / 10
                Case 1
                    picPaper.Width = mGraphic.fTwipsToPixels(frmBankSetup.ChequeWidth, e_Horizontal, Me) / 10
                    picPaper.Height = mGraphic.fTwipsToPixels(frmBankSetup.ChequeHeight, e_Vertical, Me) / 10
            End Select
        End If

        'center the paper in the preview
        picPaper.Top = (panPreview.Height - picPaper.Height) / 2
        picPaper.Left = (panPreview.Width - picPaper.Width) / 2
    End Sub

    Private Sub cboPaperSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaperSize.SelectedIndexChanged
        ShowChequeOrientation()
        ' A paper size change resets only the top offset; the left offset is kept.
        InsertTop(0)
    End Sub
End Class
