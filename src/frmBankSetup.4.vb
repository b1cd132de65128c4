' Lets the user resize one cheque field by dragging the picture boxes tagged 0 to 7 around it,
' print a sample sheet or a measuring-ruler sheet, and pick the cheque image shown behind the
' fields. While dragging, PictureMouseMoveEventProc moves lblDragBox to show the new bounds, and
' PictureMouseUpEventProc copies those bounds onto CurrLabel. For the sample sheet,
' btnPrintSample_Click saves the 14 Labels, fills them with sample text and calls Print, which
' raises PrintSample_PrintPage. That handler shifts the labels down, draws the frame and calls
' PrintCheque, and the click handler then puts every text and position back. ImagePathTemp and
' chkShowChequeImage together decide, through CheckImage, what picCheque shows.
Partial Public Class frmBankSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared mouse-move handler for the drag boxes. The sender's Tag picks which edges of
    ''' CurrLabel follow the pointer while the opposite edges stay fixed: 0 moves top-left, 1 top, 2
    ''' top-right, 3 right, 4 bottom-right, 5 bottom, 6 bottom-left and 7 left.
    ''' </summary>
    Private Sub PictureMouseMoveEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim pic As PictureBox
        Dim xx, yy, widthDiff, heightDiff As Int64
        pic = CType(sender, PictureBox)

        ' Releasing the button clears buttonClick, so the next left-button drag records a fresh
        ' start point.
        If e.Button = MouseButtons.None Then
            buttonClick = False
        End If

        If e.Button = MouseButtons.Left Then
            ' The start point (e.X, e.Y) is recorded only on the first move of a drag, not on
            ' every move.
            If buttonClick = False Then
                buttonClick = True
                buttonLeft = e.X
                buttonTop = e.Y
            End If

            ' e.X and e.Y are relative to the drag box, so adding its Left and Top gives the
            ' pointer in the container's coordinates. For example, pic.Left = 100 with e.X = -120
            ' gives xx = -20, which the check below raises to 0.
            xx = pic.Left + e.X
            yy = pic.Top + e.Y

            ' The pointer is clamped to 0 through picCheque.Height and 0 through picCheque.Width,
            ' so the outline can't leave the cheque area.
            If yy < 0 Then
                yy = 0
            ElseIf yy > picCheque.Height Then
                yy = picCheque.Height
            End If

            If xx < 0 Then
                xx = 0
            ElseIf xx > picCheque.Width Then
                xx = picCheque.Width
            End If

            ' The outline stays visible until mouse-up hides it.
            lblDragBox.Visible = True
            Select Case pic.Tag
                Case 0
                    ' The bottom edge (Top + Height) is the fixed anchor. With Top = 50, Height =
                    ' 20 and yy = 30, heightDiff is 40, so the outline runs from 30 to 70. With yy
                    ' = 90, heightDiff is -20, so the outline flips below the anchor: Top 70,
                    ' Height 20.
                    heightDiff = (CurrLabel.Height + CurrLabel.Top) - yy
                    widthDiff = (CurrLabel.Width + CurrLabel.Left) - xx

                    If heightDiff > 0 Then
                        lblDragBox.Top = yy
                        lblDragBox.Height = CurrLabel.Height + CurrLabel.Top - yy
                    Else
                        lblDragBox.Top = CurrLabel.Height + CurrLabel.Top
                        lblDragBox.Height = yy - CurrLabel.Top - CurrLabel.Height
                    End If

                    If widthDiff > 0 Then
                        lblDragBox.Left = xx
                        lblDragBox.Width = CurrLabel.Width + CurrLabel.Left - xx
                    Else
                        lblDragBox.Left = CurrLabel.Width + CurrLabel.Left
                        lblDragBox.Width = xx - CurrLabel.Left - CurrLabel.Width
                    End If

                ' Only the top edge moves. Left and Width of the outline are not set in this case.
                Case 1
                    heightDiff = (CurrLabel.Height + CurrLabel.Top) - yy

                    If heightDiff > 0 Then
                        lblDragBox.Top = yy
                        lblDragBox.Height = CurrLabel.Height + CurrLabel.Top - yy
                    Else
                        lblDragBox.Top = CurrLabel.Height + CurrLabel.Top
                        lblDragBox.Height = yy - CurrLabel.Top - CurrLabel.Height
                    End If

                Case 2
                    heightDiff = (CurrLabel.Height + CurrLabel.Top) - yy
                    ' The left edge is the anchor here. A pointer left of it gives a negative
                    ' widthDiff, and the outline then runs from xx to CurrLabel.Left.
                    widthDiff = xx - CurrLabel.Left

                    If heightDiff > 0 Then
                        lblDragBox.Top = yy
                        lblDragBox.Height = CurrLabel.Height + CurrLabel.Top - yy
                    Else
                        lblDragBox.Top = CurrLabel.Height + CurrLabel.Top
                        lblDragBox.Height = yy - CurrLabel.Top - CurrLabel.Height
                    End If

                    If widthDiff > 0 Then
                        lblDragBox.Left = CurrLabel.Left
                        lblDragBox.Width = xx - CurrLabel.Left
                    Else
                        lblDragBox.Left = xx
                        lblDragBox.Width = CurrLabel.Left - xx
                    End If

                ' Only the right edge moves, against a fixed left edge.
                Case 3
                    widthDiff = xx - CurrLabel.Left

                    If widthDiff > 0 Then
                        lblDragBox.Left = CurrLabel.Left
                        lblDragBox.Width = xx - CurrLabel.Left
                    Else
                        lblDragBox.Left = xx
                        lblDragBox.Width = CurrLabel.Left - xx
                    End If

                Case 4
                    ' Here the top and left edges are the anchors, so the outline grows down and
                    ' right from them and flips above or left when the pointer crosses them.
                    heightDiff = yy - CurrLabel.Top
                    widthDiff = xx - CurrLabel.Left

                    If heightDiff > 0 Then
                        lblDragBox.Top = CurrLabel.Top
                        lblDragBox.Height = yy - CurrLabel.Top
                    Else
                        lblDragBox.Top = yy
                        lblDragBox.Height = CurrLabel.Top - yy
                    End If

                    If widthDiff > 0 Then
                        lblDragBox.Left = CurrLabel.Left
                        lblDragBox.Width = xx - CurrLabel.Left
                    Else
                        lblDragBox.Left = xx
                        lblDragBox.Width = CurrLabel.Left - xx
                    End If

                ' Only the bottom edge moves, against a fixed top edge.
                Case 5
                    heightDiff = yy - CurrLabel.Top

                    If heightDiff > 0 Then
                        lblDragBox.Top = CurrLabel.Top
                        lblDragBox.Height = yy - CurrLabel.Top
                    Else
                        lblDragBox.Top = yy
                        lblDragBox.Height = CurrLabel.Top - yy
                    End If

                Case 6
                    heightDiff = yy - CurrLabel.Top
                    ' Here the top edge and the right edge (Left + Width) are the anchors.
                    widthDiff = (CurrLabel.Width + CurrLabel.Left) - xx

                    If heightDiff > 0 Then
                        lblDragBox.Top = CurrLabel.Top
                        lblDragBox.Height = yy - CurrLabel.Top
                    Else
                        lblDragBox.Top = yy
                        lblDragBox.Height = CurrLabel.Top - yy
                    End If

                    If widthDiff > 0 Then
                        lblDragBox.Left = xx
                        lblDragBox.Width = CurrLabel.Width + CurrLabel.Left - xx
                    Else
                        lblDragBox.Left = CurrLabel.Width + CurrLabel.Left
                        lblDragBox.Width = xx - CurrLabel.Width - CurrLabel.Left
                    End If

                ' Only the left edge moves, against a fixed right edge.
                Case 7
                    widthDiff = (CurrLabel.Width + CurrLabel.Left) - xx

                    If widthDiff > 0 Then
                        lblDragBox.Left = xx
                        lblDragBox.Width = CurrLabel.Width + CurrLabel.Left - xx
                    Else
                        lblDragBox.Left = CurrLabel.Width + CurrLabel.Left
                        lblDragBox.Width = xx - CurrLabel.Width - CurrLabel.Left
                    End If

            End Select

            ' Reports the outline's current left, top and width on every move while the left
            ' button is held.
            ShowCoordinate(lblDragBox.Left, lblDragBox.Top, lblDragBox.Width)
        End If

    End Sub

    ''' <summary>
    ''' Applies the outline's last bounds to CurrLabel when the mouse is released.
    ''' </summary>
    Private Sub PictureMouseUpEventProc(ByVal sender As Object, ByVal e As MouseEventArgs)
        lblDragBox.Visible = False
        CurrLabel.Top = lblDragBox.Top
        CurrLabel.Left = lblDragBox.Left
        CurrLabel.Width = lblDragBox.Width
        CurrLabel.Height = lblDragBox.Height
        ' Runs only after all four bounds are copied, so it works with the resized label.
        PictureHandle(CurrLabel)
        OnPicHandle()
    End Sub

    ''' <summary>
    ''' A click on the cheque background calls OffPicHandle, but only when the first drag box is
    ''' showing.
    ''' </summary>
    Private Sub picCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCheque.Click
        If Pictures(0).Visible = True Then
            OffPicHandle()
        End If
    End Sub

    ''' <summary>
    ''' Prints the design on a sample sheet. All 14 labels are changed for the print and restored
    ''' afterwards, on the error path as well.
    ''' </summary>
    Private Sub btnPrintSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSample.Click
        On Error GoTo ErrorHandler

        Dim i As Integer
        ' Upper bound 13 gives 14 slots, one for each of Labels(0) through Labels(13).
        Dim sCaption(13) As String
        Dim iLeft(13), iTop(13) As Integer

        Cursor.Current = Cursors.WaitCursor

        ' Text and screen position are saved first, before any label is changed, so the restore
        ' loop can undo every change.
        For i = 0 To 13
            sCaption(i) = Labels(i).Text
            iLeft(i) = Labels(i).Left
            iTop(i) = Labels(i).Top

            ' Dividing by TwipsMaths (14.4) at 1440 twips per inch gives hundredths of an inch, the
            ' default PrintDocument page unit. For example, 1440 twips becomes 100, which is one
            ' inch.
            Labels(i).Left = fPixelsToTwips(Labels(i).Left, e_Horizontal, Me) / TwipsMaths
            Labels(i).Top = fPixelsToTwips(Labels(i).Top, e_Vertical, Me) / TwipsMaths
        Next i

        ' Fixed placeholder texts, plus the date and the wording built from the selected language,
        ' stand in for real cheque data.
        Labels(1).Text = "EZYCHEQUE"
        Labels(2).Text = "123,456,789.00"
        InsertDate(cboDateType.SelectedIndex, Today, frmMain.DateFormat, Labels)
        ShowWord(LanguagePath(cboLanguage.SelectedIndex), True, Labels, lblTemp, cboSecureStyle.SelectedIndex, txtSecureChar.Text)
        Labels(13).Text = "COMPANY NAME/MEMO"
        ' Runs last, after every sample text has been set.
        SetSecureField(cboSecureStyle.SelectedIndex, txtSecureChar.Text, Labels, lblTemp)

        SetPrinter(cboPrinterName.Text, PrintSample)
        PrintSample.DocumentName = "Print sample cheque"
        ' PaperSize takes hundredths of an inch, so 827 by 1169 is 8.27 by 11.69 inches, the A4
        ' size, printed in landscape.
        PrintSample.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 827, 1169)
        PrintSample.DefaultPageSettings.Landscape = True
        ' Print raises PrintSample_PrintPage and returns once printing ends, so the restore loop
        ' runs only after the page has been drawn with the converted positions.
        PrintSample.Print()

Restore:
        For i = 0 To 13
            Labels(i).Text = sCaption(i)
            Labels(i).Left = iLeft(i)
            Labels(i).Top = iTop(i)
        Next
        Cursor.Current = Cursors.Default
        Exit Sub
ErrorHandler:
        MsgBox("Error #: " & Err.Number.ToString & vbNewLine & "Error Desc: " & Err.Description & vbNewLine & "Printing Design Sample", MsgBoxStyle.Exclamation)
        ' A failed print also puts the fields' texts and places back.
        Resume Restore
    End Sub

    ''' <summary>
    ''' Draws one sample page. HasMorePages is never set, so it keeps its default of false and one
    ''' page is printed.
    ''' </summary>
    Private Sub PrintSample_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintSample.PrintPage
        On Error GoTo ErrorHandler

        Dim i As Integer
        Dim lChequeHeight, lFrameTop As Long
        Dim lArrowSize, lChequeWidth As Long

        ' Worked out before the If because PrintCheque uses it even when frmChequeLocation is
        ' visible.
        lChequeHeight = fTwipsToPrinter(ChequeHeight)

        ' Labels move down by the header offset so they print inside the frame that starts at
        ' lFrameTop. The loop after PrintCheque moves them back, after an error too.
        For i = 0 To 13
            Labels(i).Top += fTwipsToPrinter(500)
        Next i

        With e.Graphics
            ' The header, frame, cut lines and instructions are drawn only while frmChequeLocation
            ' is hidden. Otherwise only the fields from PrintCheque are printed.
            If Not frmChequeLocation.Visible Then
                lChequeWidth = fTwipsToPrinter(ChequeWidth)
                lFrameTop = fTwipsToPrinter(500)
                lArrowSize = fTwipsToPrinter(CutHeight)

                .DrawString(cboBanks.Text & " - Sample Output", New Font("Arial", 11.0!, FontStyle.Bold), Brushes.Black, 0.0F, 0.0F)
                ' These four lines form the cheque outline: lChequeWidth wide and lChequeHeight
                ' tall, starting lFrameTop down the page.
                .DrawLine(Pens.Black, 0, lFrameTop, lChequeWidth, lFrameTop)
                .DrawLine(Pens.Black, 0, lFrameTop, 0, lChequeHeight + lFrameTop)
                .DrawLine(Pens.Black, 0, lFrameTop + lChequeHeight, lChequeWidth, lChequeHeight + lFrameTop)
                .DrawLine(Pens.Black, lChequeWidth, lFrameTop, lChequeWidth, lFrameTop + lChequeHeight)
                ' Diagonals across the top-left and bottom-right corners mark where to cut, so the
                ' cheque's corners can be slotted into the sheet.
                .DrawLine(Pens.Gray, 0, lFrameTop + lArrowSize, lArrowSize, lFrameTop)
                .DrawLine(Pens.Black, lChequeWidth - lArrowSize, lFrameTop + lChequeHeight, lChequeWidth, lChequeHeight + lFrameTop - lArrowSize)

                ' The instructions sit one lFrameTop below the frame's bottom edge, and the body
                ' text sits one more lFrameTop down.
                .DrawString("Instruction:", New Font("Arial", 11.0!, FontStyle.Bold), Brushes.Black, 0, lChequeHeight + lFrameTop * 2)
                .DrawString("1. Cut the dotted line with a small knife" & vbNewLine & "2. Place the cheque beneath this paper. Insert both top-left and bottom-right of the corners of the cheque into the hole you just cut." & vbNewLine & "3. Hold both cheque and paper up to a light source which will shine through both papers." & vbNewLine & "4. Adjust the misaligned word." & vbNewLine & vbNewLine & "Please refer to the manual for more information.", New Font("Arial", 11.0!, FontStyle.Regular), Brushes.Black, 0, lChequeHeight + lFrameTop * 3)
                ' The footer line is placed lFrameTop above the bottom of the page.
                .DrawString("www.product.example", New Font("Arial", 11.0!, FontStyle.Regular), Brushes.Black, 0, e.PageBounds.Height - lFrameTop)
            End If
        End With

        ' Draws the labels, which are still shifted down, onto this page's Graphics.
        PrintCheque(cboDateType.SelectedIndex, True, Labels, PageOrientation.Portrait, lChequeHeight, e.Graphics, PrintSample)

Restore:
        For i = 0 To 13
            Labels(i).Top -= fTwipsToPrinter(500)
        Next i

        Exit Sub
ErrorHandler:
        MsgBox("Error #: " & Err.Number.ToString & vbNewLine & "Error Desc: " & Err.Description & vbNewLine & "Print Sample - Printing", MsgBoxStyle.Exclamation)
        ' A failed page also moves the labels back up.
        Resume Restore
    End Sub

    ''' <summary>
    ''' Sets up and prints the ruler sheet. Print raises PrintRuler_PrintPage to draw the page.
    ''' </summary>
    Private Sub btnPrintRuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintRuler.Click
        On Error GoTo ErrorHandler

        Cursor.Current = Cursors.WaitCursor
        SetPrinter(cboPrinterName.Text, PrintRuler)
        PrintRuler.DocumentName = "Print Ruler"
        PrintRuler.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 827, 1169)
        PrintRuler.DefaultPageSettings.Landscape = True
        PrintRuler.Print()
        Cursor.Current = Cursors.Default

        Exit Sub
ErrorHandler:
        MsgBox("Error #: " & Err.Number.ToString & vbNewLine & "Error Desc: " & Err.Description & vbNewLine & "Printing Design Sample - Print Ruler", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Draws the ruler sheet. The frame's bottom and right edges are drawn as rulers, with a tick
    ''' every 1/Unit of a centimetre or an inch.
    ''' </summary>
    Private Sub PrintRuler_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintRuler.PrintPage
        On Error GoTo ErrorHandler

        Dim lFrameTop As Long
        Dim RulerY As Single
        Dim TickHeight, TickWidth As Single
        Dim lArrowSize As Long
        Dim FontRuler As Font
        Dim RulerUnit As Integer
        Dim RulerUnit1 As Single
        Dim RulerPage As Integer
        Dim UnitName As String
        Dim UnitX As Single
        Dim LineY As Single
        Dim Unit, UnitL As Integer
        Dim lChequeWidth, lChequeHeight As Long

        With e.Graphics
            ' This is the same frame as on the sample sheet: the top edge sits at lFrameTop, with
            ' corner cut lines lArrowSize long.
            lChequeWidth = fTwipsToPrinter(ChequeWidth)
            lChequeHeight = fTwipsToPrinter(ChequeHeight)

            lFrameTop = fTwipsToPrinter(500)
            lArrowSize = fTwipsToPrinter(CutHeight)

            .DrawString(cboBanks.Text, New Font("Arial", 12.0!, FontStyle.Bold), Brushes.Black, 0, 0)

            .DrawLine(Pens.Black, 0, lFrameTop, lChequeWidth, lFrameTop)
            .DrawLine(Pens.Black, 0, lFrameTop, 0, lChequeHeight + lFrameTop)
            .DrawLine(Pens.Black, 0, lFrameTop + lArrowSize, lArrowSize, lFrameTop)
            .DrawLine(Pens.Black, lChequeWidth - lArrowSize, lFrameTop + lChequeHeight, lChequeWidth, lChequeHeight + lFrameTop - lArrowSize)

            ' Tick length for both rulers, with 100 twips as the gap between the ruler line and
            ' its labels.
            TickHeight = fTwipsToPrinter(375)
            TickWidth = fTwipsToPrinter(375)
            Dim TempGrid As Single = fTwipsToPrinter(100)

            ' The horizontal ruler's baseline is the frame's bottom edge. Its ticks hang down from
            ' there.
            RulerY = lChequeHeight + lFrameTop

            ' Centimetres use 567 twips per unit with 10 ticks, one per millimetre. Inches use
            ' 1440 twips per unit with 20 ticks, one per 1/20 inch.
            If frmMain.chequeMeasurement = eMeasure.Centimeter Then
                RulerUnit = fTwipsToPrinter(567) 'cm
                UnitName = "CM"
                Unit = 10
            Else
                RulerUnit = fTwipsToPrinter(1440) 'inch
                UnitName = "Inch"
                Unit = 20
            End If

            FontRuler = New Font("Tahoma", 9, FontStyle.Regular)
            .DrawLine(Pens.Black, 0, RulerY, lChequeWidth, RulerY)
            .DrawString(UnitName, FontRuler, Brushes.Black, fTwipsToPrinter(10), RulerY + TempGrid)

            ' RulerUnit is an Integer, so the converted unit length is rounded before this
            ' division. The first tick sits one step right of x = 0, and no tick is drawn at the
            ' origin.
            RulerUnit1 = RulerUnit / Unit
            RulerPage = 1
            ' Each pass of the While covers one whole unit. The inner If stops drawing once a tick
            ' would pass the cheque's width, while the loop still advances through the rest of
            ' that unit.
            While RulerUnit1 < lChequeWidth
                For UnitL = 1 To Unit
                    If RulerUnit1 < lChequeWidth Then
                        ' The last tick of each unit is full length and labelled with the unit
                        ' count. For example, with centimetres the label "1" sits at 10 steps, one
                        ' centimetre from the edge.
                        If UnitL = Unit Then
                            .DrawLine(Pens.Black, RulerUnit1, RulerY, RulerUnit1, RulerY + TickHeight)
                            .DrawString(RulerPage.ToString, FontRuler, Brushes.Black, RulerUnit1, RulerY + TempGrid)
                        ElseIf UnitL = Int(Unit * 0.75) Then
                            LineY = RulerY + TickHeight * 0.3
                            .DrawLine(Pens.Black, RulerUnit1, LineY, RulerUnit1, RulerY)
                        ElseIf UnitL = Int(Unit * 0.5) Then
                            LineY = RulerY + TickHeight * 0.7
                            .DrawLine(Pens.Black, RulerUnit1, LineY, RulerUnit1, RulerY)
                        ElseIf UnitL = Unit * 0.25 Then
                            LineY = RulerY + TickHeight * 0.3
                            .DrawLine(Pens.Black, RulerUnit1, LineY, RulerUnit1, RulerY)
                        Else
                            LineY = RulerY + TickHeight * 0.3
                            .DrawLine(Pens.Black, RulerUnit1, LineY, RulerUnit1, RulerY)
                        End If
                    End If
                    ' The position advances by one step whether or not a tick was drawn.
                    RulerUnit1 = RulerUnit1 + RulerUnit / Unit
                Next
                ' Counts whole units, so the next label reads one higher.
                RulerPage = RulerPage + 1
            End While

            ' The vertical ruler runs down the right edge, measured from the frame top lFrameTop,
            ' with its ticks pointing right.
            .DrawLine(Pens.Black, lChequeWidth, lFrameTop, lChequeWidth, lFrameTop + lChequeHeight)
            ' Restarts at one step for the vertical ruler. The same tick rules apply, offset by
            ' lFrameTop and bounded by lChequeHeight.
            RulerUnit1 = RulerUnit / Unit
            RulerPage = 1
            While RulerUnit1 < lChequeHeight
                For UnitL = 1 To Unit
                    If RulerUnit1 < lChequeHeight Then
                        If UnitL = Unit Then
                            .DrawLine(Pens.Black, lChequeWidth + TickWidth, lFrameTop + RulerUnit1, lChequeWidth, lFrameTop + RulerUnit1)
                            ' The unit number is placed 100 twips right of the frame edge, level
                            ' with its tick.
                            .DrawString(RulerPage.ToString, FontRuler, Brushes.Black, lChequeWidth + fTwipsToPrinter(100), lFrameTop + RulerUnit1)
                        ElseIf UnitL = Int(Unit * 0.75) Then
                            UnitX = lChequeWidth + TickWidth * 0.3
                            .DrawLine(Pens.Black, UnitX, lFrameTop + RulerUnit1, lChequeWidth, lFrameTop + RulerUnit1)
                        ElseIf UnitL = Int(Unit * 0.5) Then
                            UnitX = lChequeWidth + TickWidth * 0.7
                            .DrawLine(Pens.Black, UnitX, lFrameTop + RulerUnit1, lChequeWidth, lFrameTop + RulerUnit1)
                        ElseIf UnitL = Unit * 0.25 Then
                            UnitX = lChequeWidth + TickWidth * 0.3
                            .DrawLine(Pens.Black, UnitX, lFrameTop + RulerUnit1, lChequeWidth, lFrameTop + RulerUnit1)
                        Else
                            UnitX = lChequeWidth + TickWidth * 0.3
                            .DrawLine(Pens.Black, UnitX, lFrameTop + RulerUnit1, lChequeWidth, lFrameTop + RulerUnit1)
                        End If
                    End If
                    RulerUnit1 = RulerUnit1 + RulerUnit / Unit
                Next
                RulerPage = RulerPage + 1
            End While

            ' The instruction text uses the same spacing as the sample sheet, below the frame.
            .DrawString("Instruction:", New Font("Arial", 11.0!, FontStyle.Bold), Brushes.Black, 0, lChequeHeight + lFrameTop * 2)
            .DrawString("1. Cut the dotted line with a small knife." & vbNewLine & "2. Place the cheque on top of this paper with the top-left and bottom-right corners of the cheque inserted into the hole you just cut." & vbNewLine & "3. Measure the words accordingly." & vbNewLine & vbNewLine & "Please follow the instruction in the manual to align the word.", New Font("Arial", 11.0!, FontStyle.Regular), Brushes.Black, 0, lChequeHeight + lFrameTop * 3)
            .DrawString("www.product.example", New Font("Arial", 11.0!, FontStyle.Regular), Brushes.Black, 0, e.PageBounds.Height - lFrameTop)

        End With

        Exit Sub
ErrorHandler:
        MsgBox("Error #: " & Err.Number.ToString & vbNewLine & "Error Desc: " & Err.Description & vbNewLine & "Print Sample - Printing Ruler", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Lets the user choose a new cheque image, starting the file dialog in the last folder used.
    ''' </summary>
    Private Sub btnChangeImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeImage.Click
        Cursor.Current = Cursors.WaitCursor
        ' Opened writable so the chosen folder can be saved. OpenSubKey returns Nothing when the
        ' key is absent, and then My Pictures is used and nothing is saved.
        Dim regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)
        OpenFile.Title = "Add or Change Cheque Image"
        OpenFile.Multiselect = False
        If regKey Is Nothing Then
            Me.OpenFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        Else
            ' The stored value "CIDir" holds the folder, with My Pictures as the fallback when the
            ' value is missing.
            Me.OpenFile.InitialDirectory = regKey.GetValue("CIDir", My.Computer.FileSystem.SpecialDirectories.MyPictures)
        End If
        Me.OpenFile.FileName = ""
        Me.OpenFile.Filter = "All Images (*.bmp,*.gif,*.jpg,*.jpeg,*.png)|*.bmp;*.gif;*.jpg;*.jpeg;*.png"

        If Me.OpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A file is taken only if it still exists after the dialog closes.
            If System.IO.File.Exists(OpenFile.FileName) Then
                ImagePathTemp = OpenFile.FileName
                ' Checking the box raises CheckedChanged only if it was unchecked. The explicit
                ' CheckImage call reloads the image even when the box was already checked.
                chkShowChequeImage.Checked = True
                CheckImage()
                ' Marks that the image was changed during this setup session.
                ChangePic = True
            End If
            ' The folder is saved whenever the dialog returns OK, even if the file check above
            ' failed.
            If Not regKey Is Nothing Then
                regKey.SetValue("CIDir", System.IO.Path.GetDirectoryName(OpenFile.FileName))
            End If
        End If

        ' Closes the registry key on every path through the method, including a cancelled dialog.
        If Not regKey Is Nothing Then regKey.Close()
        regKey = Nothing
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears the image path after confirmation. chkShowChequeImage keeps its state.
    ''' </summary>
    Private Sub btnDeleteImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteImage.Click
        If MsgBox("Are you sure you want to delete cheque image?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ImagePathTemp = ""
            CheckImage()
        End If
    End Sub

    ''' <summary>
    ''' Toggling the box shows or hides the image without changing ImagePathTemp, so checking it
    ''' again reloads the same file.
    ''' </summary>
    Private Sub chkShowChequeImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowChequeImage.CheckedChanged
        CheckImage()
    End Sub

    ''' <summary>
    ''' Reads ImagePathTemp only when the box is checked, so the box decides whether the path is
    ''' used at all.
    ''' </summary>
    Private Sub CheckImage()
        If chkShowChequeImage.Checked Then
            picCheque.Image = GetImage(ImagePathTemp)
            ' StretchImage makes the image fill picCheque at any image size, which keeps its
            ' layout matched to the field positions drawn over it.
            picCheque.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            ' Only the displayed image is removed. ImagePathTemp keeps its value.
            picCheque.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Invalidate makes picCheque repaint, so its painting code picks up the new grid setting.
    ''' </summary>
    Private Sub chkDrawGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDrawGrid.CheckedChanged
        picCheque.Invalidate()
    End Sub

End Class
