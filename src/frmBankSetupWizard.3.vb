Imports Microsoft.Win32
Partial Public Class frmBankSetupWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a mouse drag on one of the resize-handle picture boxes. It only reshapes the
    ''' lblDragBox outline while the left button is held; CurrLabel keeps its old bounds until
    ''' PictureMouseUpEventProc copies the outline back. The handle's Tag (0 to 7) decides which
    ''' edges of CurrLabel stay fixed and which follow the pointer.
    ''' </summary>
    Private Sub PictureMouseMoveEventProc(ByVal sender As Object, _
                                          ByVal e As System.Windows.Forms.MouseEventArgs)
        'Processes the MouseMove event. Arguments:
        'sender == Control that raised event. 
        'e == MouseEventArgs object. 
        '
        'The check for e.Button = 0 is essential, since the event is
        'raised when your app is loaded and the mouse moves over the app
        'window.

        Dim objSender As PictureBox, lLeft As Long, lTop As Long, _
            lWidth As Long, lHeight As Long, lTempDiff As Long

        ' DirectCast throws if sender is not a PictureBox, so this handler can only be attached to
        ' PictureBox handles.
        objSender = DirectCast(sender, PictureBox)

        ' Clearing buttonClick on a move with no button held means the next left-button move
        ' starts a new drag and records a fresh press point.
        If e.Button = Windows.Forms.MouseButtons.None Then
            'To prevent processing mouse movements when the
            'mouse button is not pressed
            buttonClick = False
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            'Do the processing only if the left button is pressed
            If buttonClick = False Then
                ' On the first move of a drag, the flag is set and the pointer offset inside the
                ' handle is stored in the form-level buttonLeft and buttonTop. Later moves in the
                ' same drag leave them alone.
                buttonClick = True
                buttonLeft = e.X
                buttonTop = e.Y
            End If

            'Calculate the location and width of the control
            lLeft = objSender.Left + e.X
            ' e.X and e.Y are relative to the handle, so adding the handle's own Left and Top
            ' moves the point into the parent's coordinates. The rest of the method compares it
            ' with CurrLabel and picCheque bounds in those coordinates.
            lTop = objSender.Top + e.Y

            'Keep left and top within the cheque picture
            If lTop < 0 Then : lTop = 0
            ElseIf lTop > picCheque.Height Then : lTop = picCheque.Height
            End If
            ' Both coordinates are clamped to the cheque picture. For example, with
            ' picCheque.Width = 500, an lLeft of 520 becomes 500 and an lLeft of -10 becomes 0, so
            ' the outline never reaches outside the cheque.
            If lLeft < 0 Then : lLeft = 0
            ElseIf lLeft > picCheque.Width Then : lLeft = picCheque.Width
            End If


            ' The outline is shown on every left-button move. PictureMouseUpEventProc hides it
            ' again.
            lblDragBox.Visible = True

            ' Tags 0, 2, 4 and 6 move two edges (a corner). Tags 1, 3, 5 and 7 move one edge. The
            ' edges that are not named in a case keep the values lblDragBox already holds.
            Select Case objSender.Tag
                Case 0 'MOVE OPERATION 

                    ' Case 0 keeps CurrLabel's bottom and right edges fixed and moves the top and
                    ' left edges to the pointer. lTempDiff is the distance from the pointer up to
                    ' the fixed bottom edge, and lWidth is the distance from the pointer across to
                    ' the fixed right edge.
                    lTempDiff = CurrLabel.Height + CurrLabel.Top - lTop
                    lWidth = CurrLabel.Width + CurrLabel.Left - lLeft
                    ' Example: CurrLabel.Top = 50 and Height = 20, so the bottom is 70. With lTop
                    ' = 40, lTempDiff = 30, giving Top 40 and Height 30. With lTop = 90, lTempDiff
                    ' = -20, so the outline flips below the fixed edge: Top 70, Height 20. This
                    ' keeps Height positive.
                    If lTempDiff > 0 Then
                        lblDragBox.Top = lTop
                        lblDragBox.Height = CurrLabel.Height + CurrLabel.Top - lTop
                    Else
                        lblDragBox.Top = CurrLabel.Height + CurrLabel.Top
                        lblDragBox.Height = lTop - CurrLabel.Top - CurrLabel.Height
                    End If

                    ' Same flip rule horizontally. When the pointer passes the fixed right edge,
                    ' the outline starts at that edge and grows to the right instead of getting a
                    ' negative width.
                    If lWidth > 0 Then
                        lblDragBox.Left = lLeft
                        lblDragBox.Width = CurrLabel.Width + CurrLabel.Left - lLeft
                    Else
                        lblDragBox.Left = CurrLabel.Width + CurrLabel.Left
                        lblDragBox.Width = lLeft - CurrLabel.Left - CurrLabel.Width

                    End If
                ' Case 1 moves only the top edge against the fixed bottom edge, with the same flip
                ' as case 0. The outline's Left and Width stay as they were.
                Case 1 'TOP MOVE

                    lTempDiff = CurrLabel.Height + CurrLabel.Top - lTop
                    If lTempDiff > 0 Then
                        lblDragBox.Top = lTop
                        lblDragBox.Height = CurrLabel.Height + CurrLabel.Top - lTop
                    Else
                        lblDragBox.Top = CurrLabel.Height + CurrLabel.Top
                        lblDragBox.Height = lTop - CurrLabel.Top - CurrLabel.Height
                    End If

                ' Case 2 moves the top edge against the fixed bottom edge, as in case 1. The right
                ' edge follows the pointer while the left edge stays at CurrLabel.Left.
                Case 2 'Top-Right

                    lTempDiff = CurrLabel.Height + CurrLabel.Top - lTop
                    lWidth = lLeft - CurrLabel.Left

                    If lTempDiff > 0 Then
                        lblDragBox.Top = lTop
                        lblDragBox.Height = CurrLabel.Height + CurrLabel.Top - lTop
                    Else
                        lblDragBox.Top = CurrLabel.Height + CurrLabel.Top
                        lblDragBox.Height = lTop - CurrLabel.Top - CurrLabel.Height
                    End If

                    ' Example: CurrLabel.Left = 100. With lLeft = 160, the width is 60 from Left
                    ' 100. With lLeft = 70, the outline flips to Left 70 and Width 30.
                    If lWidth > 0 Then
                        lblDragBox.Left = CurrLabel.Left
                        lblDragBox.Width = lLeft - CurrLabel.Left
                    Else
                        lblDragBox.Left = lLeft
                        lblDragBox.Width = CurrLabel.Left - lLeft
                    End If

                ' Case 3 moves only the right edge and anchors the left edge at CurrLabel.Left,
                ' with the same flip as case 2.
                Case 3 'RIGHT MOVE

                    lWidth = lLeft - CurrLabel.Left
                    If lWidth > 0 Then
                        lblDragBox.Left = CurrLabel.Left
                        lblDragBox.Width = lLeft - CurrLabel.Left
                    Else
                        lblDragBox.Left = lLeft
                        lblDragBox.Width = CurrLabel.Left - lLeft

                    End If
                ' Case 4 anchors the top-left corner at CurrLabel.Top and CurrLabel.Left, and the
                ' bottom-right corner follows the pointer. Example: Top = 50. With lTop = 80,
                ' Height is 30. With lTop = 30, the outline flips to Top 30 and Height 20.
                Case 4 'Right-bottom

                    lTempDiff = lTop - CurrLabel.Top
                    lWidth = lLeft - CurrLabel.Left
                    If lTempDiff > 0 Then
                        lblDragBox.Top = CurrLabel.Top
                        lblDragBox.Height = lTop - CurrLabel.Top
                    Else
                        lblDragBox.Top = lTop
                        lblDragBox.Height = CurrLabel.Top - lTop

                    End If

                    If lWidth > 0 Then
                        lblDragBox.Left = CurrLabel.Left
                        lblDragBox.Width = lLeft - CurrLabel.Left
                    Else
                        lblDragBox.Left = lLeft
                        lblDragBox.Width = CurrLabel.Left - lLeft

                    End If
                ' Case 5 moves only the bottom edge and anchors the top edge at CurrLabel.Top.
                Case 5 'BOTTOM MOVE
                    lTempDiff = lTop - CurrLabel.Top
                    If lTempDiff > 0 Then
                        lblDragBox.Top = CurrLabel.Top
                        lblDragBox.Height = lTop - CurrLabel.Top
                    Else
                        lblDragBox.Top = lTop
                        lblDragBox.Height = CurrLabel.Top - lTop
                    End If
                ' Case 6 anchors the top edge and the right edge. The bottom edge and the left
                ' edge follow the pointer, each flipping across its fixed edge as in the cases
                ' above.
                Case 6 'Left-Bottom 

                    lTempDiff = lTop - CurrLabel.Top
                    lWidth = CurrLabel.Width + CurrLabel.Left - lLeft
                    If lTempDiff > 0 Then
                        lblDragBox.Top = CurrLabel.Top
                        lblDragBox.Height = lTop - CurrLabel.Top
                    Else
                        lblDragBox.Top = lTop
                        lblDragBox.Height = CurrLabel.Top - lTop

                    End If

                    If lWidth > 0 Then
                        lblDragBox.Left = lLeft
                        lblDragBox.Width = CurrLabel.Width + CurrLabel.Left - lLeft
                    Else
                        lblDragBox.Left = CurrLabel.Width + CurrLabel.Left
                        lblDragBox.Width = lLeft - CurrLabel.Width - CurrLabel.Left
                    End If

                ' Case 7 moves only the left edge against the fixed right edge (CurrLabel.Left +
                ' Width).
                Case 7 'LEFT MOVE
                    lWidth = CurrLabel.Width + CurrLabel.Left - lLeft
                    If lWidth > 0 Then
                        lblDragBox.Left = lLeft
                        lblDragBox.Width = CurrLabel.Width + CurrLabel.Left - lLeft
                    Else
                        lblDragBox.Left = CurrLabel.Width + CurrLabel.Left

                        lblDragBox.Width = lLeft - CurrLabel.Width - CurrLabel.Left
                    End If
            End Select

        End If

    End Sub
    ''' <summary>
    ''' Ends a drag by committing the outline's geometry to CurrLabel. The copy runs on every
    ''' mouse-up, whether or not the pointer moved, so the label takes whatever bounds lblDragBox
    ''' last held.
    ''' </summary>
    Private Sub PictureMouseUpEventProc(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Processes the MouseUp event. Arguments: 
        ' sender == Control that raised event. 
        ' e == MouseEventArgs object.

        'delete dragbox
        lblDragBox.Visible = False

        'Transfer temper object to real object
        CurrLabel.Top = lblDragBox.Top
        CurrLabel.Left = lblDragBox.Left
        CurrLabel.Width = lblDragBox.Width
        CurrLabel.Height = lblDragBox.Height

        ' The handles are placed again only after CurrLabel has its new bounds, so PictureHandle
        ' and OnPicHandle work from the committed position.
        PictureHandle(CurrLabel)
        OnPicHandle() ' show the handle bound in current control position
    End Sub

    Private Sub picCheque_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles picCheque.Click
        ' The visibility of Pictures(0) is treated as the sign that the handles are showing. A
        ' click on the cheque background hides them only in that case.
        If Pictures(0).Visible = True Then
            OffPicHandle()
        End If
    End Sub

    ''' <summary>
    ''' Sizes the cheque design surface from ChequeWidth and ChequeHeight (in twips) and fits the
    ''' rulers to it. It turns scrolling on only on an axis where the cheque is larger than panBack.
    ''' It also scales the preview label lblCheque to a tenth of the cheque.
    ''' </summary>
    Public Sub AdjustChequeSize()
        Dim lPixels As Long
        lPixels = mGraphic.fTwipsToPixels(ChequeWidth, e_Horizontal, Me)

        ' The picture box is made two pixels larger than the converted cheque size on each axis.
        picCheque.Width = lPixels + 2

        lPixels = mGraphic.fTwipsToPixels(ChequeHeight, e_Vertical, Me)
        picCheque.Height = lPixels + 2
        picCheque.Top = 0
        picCheque.Left = 0
        ' The rulers take the new cheque extent, and all three boxes are invalidated so they
        ' repaint at the new size.
        picHRuler.Width = picCheque.Width
        picVRuler.Height = picCheque.Height
        picHRuler.Invalidate()
        picVRuler.Invalidate()
        picCheque.Invalidate()
        ' Example: picCheque.Width = 1000 and panBack.Width = 600 give Maximum = 400 and
        ' LargeChange = 100, with Value reset to 0. A WinForms scrollbar reaches at most Maximum -
        ' LargeChange + 1 through the user interface.
        If picCheque.Width > panBack.Width Then
            HScrollBar1.Enabled = True
            HScrollBar1.Value = 0
            HScrollBar1.Maximum = picCheque.Width - panBack.Width
            HScrollBar1.LargeChange = HScrollBar1.Maximum / 4
        Else
            HScrollBar1.Enabled = False
        End If
        If picCheque.Height > panBack.Height Then
            VScrollBar1.Enabled = True
            VScrollBar1.Value = 0
            VScrollBar1.Maximum = picCheque.Height - panBack.Height
            VScrollBar1.LargeChange = VScrollBar1.Maximum / 4
        Else
            VScrollBar1.Enabled = False
        End If

        ' lblCheque is a one-tenth-scale miniature of the cheque. The same divide-by-ten scaling
        ' is used for its Top and Left in the txtTop and txtLeft handlers, and for picPaper in
        ' ShowChequeOrientation.
        lblCheque.Width = mGraphic.fTwipsToPixels(ChequeWidth, e_Horizontal, Me) / 10
        lblCheque.Height = mGraphic.fTwipsToPixels(ChequeHeight, e_Vertical, Me) / 10
    End Sub
    Private Sub chkDrawGrid_CheckedChanged(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) _
    Handles chkDrawGrid.CheckedChanged
        ' Only forces picCheque to repaint.
        picCheque.Invalidate()
    End Sub
    Private Sub chkShowChequeImage_CheckedChanged(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) _
    Handles chkShowChequeImage.CheckedChanged
        CheckImage()
    End Sub
    ''' <summary>
    ''' Shows or clears the cheque background image, depending on the checkbox. The image comes from
    ''' the path held in ImagePathTemp, and StretchImage makes it fill the whole cheque picture box
    ''' whatever its proportions.
    ''' </summary>
    Private Sub CheckImage()
        If chkShowChequeImage.Checked = True Then
            picCheque.Image = mGraphic.GetImage(ImagePathTemp)
            picCheque.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            picCheque.Image = Nothing
        End If
    End Sub

    Private Sub btnChangeImage_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
    Handles btnChangeImage.Click
        Dim RegThisUser As RegistryKey
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The key is opened with write access so the chosen folder can be saved back. OpenSubKey
        ' returns Nothing when the key does not exist, and every use below checks for that.
        RegThisUser = My.Computer.Registry.CurrentUser.OpenSubKey( _
        "Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)

        'Load cheque image
        OpenFile.Title = "Add or Change Cheque Image"
        OpenFile.Multiselect = False
        If RegThisUser Is Nothing = True Then
            OpenFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        Else
            ' The dialog starts in the folder remembered under CIDir. It falls back to the user's
            ' Pictures folder when the value or the key is missing.
            OpenFile.InitialDirectory = CStr(RegThisUser.GetValue("CIDir", My.Computer.FileSystem.SpecialDirectories.MyPictures))
        End If
        OpenFile.FileName = ""
        OpenFile.Filter = "All Images (*.bmp,*.gif,*.jpg,*.jpeg,*.png)|*.bmp;*.gif;*.jpg;*.jpeg;*.png"
        If OpenFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(OpenFile.FileName) = True Then
                ImagePathTemp = OpenFile.FileName
                ' Setting Checked raises CheckedChanged only when the value actually changes. The
                ' explicit CheckImage call that follows is what loads the new file when the box
                ' was already checked.
                chkShowChequeImage.Checked = True
                CheckImage()
                ' ChangePic is set only when the chosen file exists.
                ChangePic = True
            End If
            ' The folder is remembered whenever the dialog returns OK, including when the file
            ' check above failed.
            If RegThisUser Is Nothing = False Then
                RegThisUser.SetValue("CIDir", System.IO.Path.GetDirectoryName(OpenFile.FileName))
            End If
        End If

        ' The key is closed on every path, and the wait cursor is reset, before the method
        ' returns.
        If RegThisUser IsNot Nothing Then RegThisUser.Close()
        RegThisUser = Nothing
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnDeleteImage_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
    Handles btnDeleteImage.Click

        ' After confirmation, the stored image path is cleared and CheckImage refreshes the
        ' display from it.
        If MsgBox("Are you sure you want to delete cheque image?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ImagePathTemp = ""
            CheckImage()
        End If
    End Sub

    Private Sub btnFontSettings_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
    Handles btnFontSettings.Click
        ' The dialog starts from the current label's font, and FontDialog1.Font is then applied
        ' whatever button closed the dialog.
        FontDialog1.Font = CurrLabel.Font
        FontDialog1.ShowDialog(Me)
        ' Labels tagged 0 or 5 to 12 form one group that always shares a font, so changing any of
        ' them restyles all nine. Any other label is changed alone.
        If CurrLabel.Tag = 0 Or (CurrLabel.Tag >= 5 And CurrLabel.Tag <= 12) Then

            Labels(0).Font = FontDialog1.Font
            Labels(5).Font = FontDialog1.Font
            Labels(6).Font = FontDialog1.Font
            Labels(7).Font = FontDialog1.Font
            Labels(8).Font = FontDialog1.Font
            Labels(9).Font = FontDialog1.Font
            Labels(10).Font = FontDialog1.Font
            Labels(11).Font = FontDialog1.Font
            Labels(12).Font = FontDialog1.Font
        Else
            CurrLabel.Font = FontDialog1.Font
        End If

        ' CurrLabel is passed to RefreshDragBox after the font change, since a new font can change
        ' the label's size.
        RefreshDragBox(CurrLabel)

    End Sub

    ''' <summary>
    ''' Prints a sample cheque using placeholder values. Labels 0 to 13 are temporarily given sample
    ''' text and converted positions, then put back. On Error sends any failure to L0, which reports
    ''' it and resumes at RestoreLabels, so the labels are restored on both success and failure.
    ''' </summary>
    Private Sub btnPrintFieldsSample_Click(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) _
    Handles btnPrintFieldsSample.Click
        On Error GoTo L0

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim i As Integer, sLabelText(13) As String, lLabelLeft(13) As Integer, lLabelTop(13) As Integer

        ' Each label's Text, Left and Top are saved first, because the loop and the sample data
        ' below overwrite them. The arrays are declared with upper bound 13, so they hold all
        ' fourteen labels.
        For i = 0 To 13
            'Store label found
            sLabelText(i) = Labels(i).Text
            lLabelLeft(i) = Labels(i).Left
            lLabelTop(i) = Labels(i).Top
            ' On-screen pixel positions are turned into twips and divided by TwipsMaths, giving
            ' the position values that the printing code in mChequePrint reads from the labels.
            Labels(i).Left = mGraphic.fPixelsToTwips(Labels(i).Left, e_Horizontal, Me) / TwipsMaths
            Labels(i).Top = mGraphic.fPixelsToTwips(Labels(i).Top, e_Vertical, Me) / TwipsMaths
        Next
        ' Fixed sample text is used for the name and amount. The date and amount-in-words come
        ' from the current date, language and secure-field settings chosen on the form.
        Labels(1).Text = "EZYCHEQUE" 'The preset bank name 
        Labels(2).Text = "123,456,789.00" 'The preset bank amount 
        mChequePrint.InsertDate(cboDateType.SelectedIndex, Today, frmMain.DateFormat, Labels)
        mChequePrint.ShowWord(LanguagePath(cboLanguage.SelectedIndex), True, Labels, lblTemp, cboSecureStyle.SelectedIndex, txtSecureChar.Text)
        Labels(13).Text = "COMPANY NAME/MEMO"

        mChequePrint.SetSecureField(cboSecureStyle.SelectedIndex, txtSecureChar.Text, Labels, lblTemp)
        mChequePrint.SetPrinter(cboPrinterName.Text, PrintFieldsSample)
        PrintFieldsSample.DocumentName = "Print sample cheque"
        ' PaperSize takes hundredths of an inch, so 827 by 1169 describes an A4 sheet. Landscape
        ' is then set on top of it.
        PrintFieldsSample.DefaultPageSettings.PaperSize = New Printing.PaperSize("A4", 827, 1169)
        PrintFieldsSample.DefaultPageSettings.Landscape = True
        ' Print raises PrintPage on this thread and returns only after the page is done, so the
        ' restore loop below must stay after this call. A failed print also ends there.
        PrintFieldsSample.Print()

' Both the normal path and the error path reach this point, which puts back every saved Text, Left
' and Top and then resets the cursor.
RestoreLabels:
        For i = 0 To 13
            Labels(i).Text = sLabelText(i)
            Labels(i).Left = lLabelLeft(i)
            Labels(i).Top = lLabelTop(i)
        Next

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub
L0:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Printing Design Sample", vbExclamation)
        ' Resume RestoreLabels clears the error and continues at the restore loop, instead of
        ' leaving the labels holding sample values.
        Resume RestoreLabels
    End Sub

    ''' <summary>
    ''' Draws the single sample page. Every label is moved down by 500 twips in printer units to
    ''' make room for a heading. The cheque outline, corner cut marks and instructions are drawn
    ''' only when frmChequeLocation is hidden. mChequePrint.PrintCheque then draws the fields, and
    ''' the shift is undone.
    ''' </summary>
    Private Sub PrintFieldsSample_PrintPage(ByVal sender As Object, _
                                            ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    Handles PrintFieldsSample.PrintPage
        On Error GoTo L0

        Dim lBottom As Long, lChequeWidth As Long, lChequeHeight As Long, lTop As Long, lArrowSize As Long
        Dim g As Drawing.Graphics
        Dim i As Integer
        g = e.Graphics
        lChequeHeight = mGraphic.fTwipsToPrinter(ChequeHeight)

        ' This shift must be matched by the loop after PrintCheque. If an error jumps to L0 first,
        ' the labels stay shifted, but the caller's restore loop resets Top from its saved values.
        For i = 0 To 13 'Move the label down
            Labels(i).Top += mGraphic.fTwipsToPrinter(500)
        Next

        ' When frmChequeLocation is visible, only the fields are printed, without the frame,
        ' heading or instructions.
        If frmChequeLocation.Visible = False Then
            lChequeWidth = mGraphic.fTwipsToPrinter(ChequeWidth)

            ' lBottom is the top offset of the cheque outline, the same 500 twips used to shift
            ' the labels, so the fields line up inside the frame. lArrowSize, taken from
            ' CutHeight, is the length of the diagonal cut marks at the top-left and bottom-right
            ' corners.
            lBottom = mGraphic.fTwipsToPrinter(500)
            lArrowSize = mGraphic.fTwipsToPrinter(CutHeight)
            g.DrawString(txtBankName.Text & " (" & txtBankCode.Text & ") - Sample Output", _
                        New Font("Arial", 11, FontStyle.Bold), _
                        Brushes.Black, 0, 0)

            g.DrawLine(Pens.Black, 0, lBottom, lChequeWidth, lBottom)

            'left side 
            g.DrawLine(Pens.Black, 0, lBottom, 0, lChequeHeight + lBottom)

            'bottom effect
            g.DrawLine(Pens.Black, _
                        0, _
                        lBottom + lChequeHeight, _
                        lChequeWidth, _
                        lChequeHeight + lBottom)

            'right effect
            g.DrawLine(Pens.Black, _
                        lChequeWidth, _
                        lBottom, _
                        lChequeWidth, _
                        lBottom + lChequeHeight)

            'Top double line
            g.DrawLine(Pens.Gray, _
                        0, _
                        lBottom + lArrowSize, _
                        lArrowSize, _
                        lBottom)

            'Bottom double line
            g.DrawLine(Pens.Black, _
                        lChequeWidth - lArrowSize, _
                        lBottom + lChequeHeight, _
                        lChequeWidth, _
                        lChequeHeight + lBottom - lArrowSize)

            ' The instructions are placed below the cheque at one and then two further multiples
            ' of lBottom, and the footer sits lBottom above the page's bottom edge.
            g.DrawString("Instruction:", _
                        New Font("Arial", 11, FontStyle.Bold), _
                        Brushes.Black, _
                        0, _
                        lChequeHeight + (lBottom * 2))

            g.DrawString("1. Cut the dotted line with a small knife" & vbCrLf & _
                        "2. Place the cheque beneath this paper. Insert both top-left and bottom-right of the corners of the cheque into the hole you just cut." & vbCrLf & _
                        "3. Hold both cheque and paper up to a light source which will shine through both papers." & vbCrLf & _
                        "4. Adjust the misaligned word." & vbCrLf & vbCrLf & _
                        "Please refer to the manual for more information.", _
                        New Font("Arial", 11, FontStyle.Regular), _
                        Brushes.Black, _
                        0, _
                        lChequeHeight + (lBottom * 3))

            g.DrawString("www.chequewriter.example", _
                        New Font("Arial", 11, FontStyle.Regular), _
                        Brushes.Black, _
                        0, _
                                    e.PageBounds.Height - lBottom)
        End If

        'Print label
        mChequePrint.PrintCheque(cboDateType.SelectedIndex, _
                                 True, _
                                 Labels, _
                                 PageOrientation.Portrait, _
                                 lChequeHeight, _
                                 g, _
                                 PrintFieldsSample)

        ' Undoes the earlier downward shift by the same amount, leaving Top as it was before this
        ' page was drawn.
        For i = 0 To 13 'Move the label up
            Labels(i).Top -= mGraphic.fTwipsToPrinter(500)
        Next

        Exit Sub
L0:
        ' An error is reported here and the page ends without the upward shift.
        ' btnPrintFieldsSample_Click restores positions afterwards.
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Print Sample - Printing", vbExclamation)
    End Sub

    ''' <summary>
    ''' Sends the ruler page to the chosen printer with the same A4 landscape settings as the sample
    ''' print. Any failure is shown in a message box.
    ''' </summary>
    Private Sub btnPrintRuler_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
    Handles btnPrintRuler.Click
        On Error GoTo L0
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        mChequePrint.SetPrinter(cboPrinterName.Text, PrintRuler)
        PrintRuler.DocumentName = "Print Ruler"
        PrintRuler.DefaultPageSettings.PaperSize = New Printing.PaperSize("A4", 827, 1169)
        PrintRuler.DefaultPageSettings.Landscape = True
        PrintRuler.Print()

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub
L0:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Printing Design Sample - Print Ruler", vbExclamation)
    End Sub

    ''' <summary>
    ''' Prints a measuring sheet: the cheque outline with corner cut marks, plus a ruler along the
    ''' bottom edge and down the right edge. The units follow frmMain.chequeMeasurement. The
    ''' instruction text asks the user to cut the marks and lay the real cheque on the sheet to
    ''' measure field positions.
    ''' </summary>
    Private Sub PrintRuler_PrintPage(ByVal sender As Object, _
                                     ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    Handles PrintRuler.PrintPage
        On Error GoTo L0

        Dim lChequeWidth As Long, lChequeHeight As Long, g As System.Drawing.Graphics, MeasureScreenHeight As Integer
        Dim cheque_width As Long, cheque_height As Long, MeasureScreenWidth As Integer, MeasureScreenVerticalCM As Integer, _
            i As Integer, VerticalCMMove As Single, VerticalMMMove As Single, hozpos As Single, vertpos As Single, _
            MeasureFont As Font, cm_size As Single, mm_size As Single, cmmode_string As String, _
            cm_num_markers As Integer, mm_num_markers As Integer, start_pointY As Single, start_pointX As Single, small_step As Single, verticalstart As Single
        Dim arrowsize As Long
        Dim Vert_StartBookMeasure As Single
        Dim K As Integer


        g = e.Graphics
        cheque_width = mGraphic.fTwipsToPrinter(ChequeWidth)
        cheque_height = mGraphic.fTwipsToPrinter(ChequeHeight)

        ' As in the sample print, the outline starts 500 twips down to leave room for the heading
        ' line drawn at the top.
        Vert_StartBookMeasure = mGraphic.fTwipsToPrinter(500)
        arrowsize = mGraphic.fTwipsToPrinter(CutHeight)
        g.DrawString(txtBankName.Text & " (" & txtBankCode.Text & ")", _
                    New Font("Arial", 12, FontStyle.Bold), _
                    Brushes.Black, 0, 0)


        g.DrawLine(Pens.Black, 0, Vert_StartBookMeasure, cheque_width, Vert_StartBookMeasure)
        'left side 
        g.DrawLine(Pens.Black, 0, Vert_StartBookMeasure, 0, cheque_height + Vert_StartBookMeasure)

        ' The two diagonals mark the top-left and bottom-right corners that the instructions tell
        ' the user to cut.
        g.DrawLine(Pens.Black, 0, Vert_StartBookMeasure + arrowsize, arrowsize, Vert_StartBookMeasure)

        'Effect
        g.DrawLine(Pens.Black, cheque_width - arrowsize, cheque_height + Vert_StartBookMeasure, cheque_width, cheque_height + Vert_StartBookMeasure - arrowsize)

        ' MeasureScreenWidth and MeasureScreenHeight are the full tick length (375 twips) for the
        ' bottom ruler and the right ruler. Shorter ticks use 30% or 70% of it.
        MeasureScreenWidth = mGraphic.fTwipsToPrinter(375)
        MeasureScreenHeight = mGraphic.fTwipsToPrinter(375)

        'CM
        start_pointY = mGraphic.fTwipsToPrinter(100)

        ' vertpos is the cheque's bottom edge. The horizontal ruler hangs below it.
        vertpos = cheque_height + Vert_StartBookMeasure

        ' MeasureScreenVerticalCM holds one whole unit in printer units: 567 twips for a
        ' centimetre or 1440 twips for an inch. Each unit is divided into cm_num_markers ticks, so
        ' a tick is 1 mm in CM mode and 1/20 inch in inch mode.
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            MeasureScreenVerticalCM = mGraphic.fTwipsToPrinter(567)
            cmmode_string = "CM"
            cm_num_markers = 10 ' cm mode will have 10 markers
        Else
            ' inch mode
            MeasureScreenVerticalCM = mGraphic.fTwipsToPrinter(1440)
            cmmode_string = "Inch"
            cm_num_markers = 20  'Inch will have 20 markers 
        End If


        MeasureFont = New Font("Tahoma", 9, FontStyle.Regular)
        g.DrawLine(Pens.Black, 0, vertpos, cheque_width, vertpos)
        g.DrawString(cmmode_string, MeasureFont, Brushes.Black, mGraphic.fTwipsToPrinter(10), vertpos + start_pointY)

        'For horizontal
        '** Horizontal measurement
        cm_size = MeasureScreenVerticalCM / cm_num_markers
        i = 1
        ' Both rulers start one tick in from the corner. The first number, 1, is drawn at the end
        ' of the first whole unit.
        VerticalCMMove = cm_size

        ' The For loop always runs a full unit's worth of ticks. The inner check stops drawing
        ' past the cheque edge, and the While then ends because the position has already passed
        ' it.
        While VerticalCMMove < cheque_width

            For K = 1 To cm_num_markers
                If VerticalCMMove < cheque_width Then

                    ' Only the half-unit tick (K = Int(markers * 0.5)) is longer, at 70%, and the
                    ' last tick of each unit is full length with the unit number. Example in CM
                    ' mode: tick 5 is the 5 mm mark and tick 10 is the numbered centimetre. In
                    ' inch mode, ticks 10 and 20 play those roles. The 0.75 and 0.25 branches draw
                    ' the same 30% tick as the Else branch.
                    If K = cm_num_markers Then
                        g.DrawLine(Pens.Black, VerticalCMMove, vertpos, _
                                   VerticalCMMove, vertpos + MeasureScreenWidth)
                        g.DrawString(i.ToString, MeasureFont, Brushes.Black, VerticalCMMove, vertpos + start_pointY)

                    ElseIf K = Int(cm_num_markers * 0.75) Then
                        small_step = (vertpos + MeasureScreenWidth * 0.3)
                        g.DrawLine(Pens.Black, VerticalCMMove, small_step, VerticalCMMove, vertpos)
                    ElseIf K = Int(cm_num_markers * 0.5) Then
                        small_step = (vertpos + MeasureScreenWidth * 0.7)
                        g.DrawLine(Pens.Black, VerticalCMMove, small_step, VerticalCMMove, vertpos)
                    ElseIf K = cm_num_markers * 0.25 Then
                        small_step = (vertpos + MeasureScreenWidth * 0.3)
                        g.DrawLine(Pens.Black, VerticalCMMove, small_step, VerticalCMMove, vertpos)
                    Else
                        small_step = vertpos + MeasureScreenWidth * 0.3
                        g.DrawLine(Pens.Black, VerticalCMMove, small_step, VerticalCMMove, vertpos)
                    End If
                End If
                ' The position advances on every K, including ticks skipped past the edge, so i
                ' stays in step with whole units.
                VerticalCMMove = VerticalCMMove + cm_size
            Next K
            i = i + 1
        End While

        'Vertical measurement
        g.DrawLine(Pens.Black, _
                    cheque_width, _
                    Vert_StartBookMeasure + 0, _
                    cheque_width, _
                    Vert_StartBookMeasure + cheque_height)

        ' The vertical ruler restarts at one tick from the top of the outline and reuses cm_size.
        ' Its ticks point right, starting at the right edge of the cheque.
        VerticalCMMove = MeasureScreenVerticalCM / cm_num_markers
        i = 1

        While VerticalCMMove < cheque_height

            For K = 1 To cm_num_markers
                If VerticalCMMove < cheque_height Then
                    If K = cm_num_markers Then

                        g.DrawLine(Pens.Black, _
                                    cheque_width, Vert_StartBookMeasure + VerticalCMMove, _
                                    cheque_width + MeasureScreenHeight, Vert_StartBookMeasure + VerticalCMMove)
                        ' Unit numbers sit 100 twips to the right of the edge, level with the
                        ' full-length tick.
                        g.DrawString(i.ToString, MeasureFont, Brushes.Black, _
                                        cheque_width + mGraphic.fTwipsToPrinter(100), _
                                        Vert_StartBookMeasure + VerticalCMMove)

                    ElseIf K = Int(cm_num_markers * 0.75) Then
                        verticalstart = (cheque_width + MeasureScreenHeight * 0.3)
                        g.DrawLine(Pens.Black, verticalstart, Vert_StartBookMeasure + VerticalCMMove, _
                                                cheque_width, Vert_StartBookMeasure + VerticalCMMove)
                    ElseIf K = Int(cm_num_markers * 0.5) Then
                        verticalstart = (cheque_width + MeasureScreenHeight * 0.7)
                        g.DrawLine(Pens.Black, verticalstart, Vert_StartBookMeasure + VerticalCMMove, _
                                cheque_width, Vert_StartBookMeasure + VerticalCMMove)
                    ElseIf K = cm_num_markers * 0.25 Then
                        verticalstart = ((cheque_width) + (MeasureScreenHeight * 0.3))
                        g.DrawLine(Pens.Black, verticalstart, Vert_StartBookMeasure + VerticalCMMove, _
                                        cheque_width, Vert_StartBookMeasure + VerticalCMMove)
                    Else
                        verticalstart = cheque_width + MeasureScreenHeight * 0.3
                        g.DrawLine(Pens.Black, verticalstart, Vert_StartBookMeasure + VerticalCMMove, _
                                cheque_width, Vert_StartBookMeasure + VerticalCMMove)
                    End If

                End If
                VerticalCMMove = VerticalCMMove + cm_size
            Next K
            i = i + 1
        End While

        ' As on the sample page, the instructions and footer are positioned by multiples of
        ' Vert_StartBookMeasure below the cheque and above the page bottom.
        g.DrawString("Instruction:", _
                     New Font("Arial", 11, FontStyle.Bold), _
                        Brushes.Black, 0, cheque_height + (Vert_StartBookMeasure * 2))


        g.DrawString("1. Cut the dotted line with a small knife." & vbCrLf & _
                        "2. Place the cheque on top of this paper with the top-left and bottom-right corners of the cheque inserted into the hole you just cut." & vbCrLf & _
                        "3. Measure the words accordingly." & vbCrLf & vbCrLf & _
                        "Please follow the instruction in the manual to align the word.", _
                        New Font("Arial", 11, FontStyle.Regular), _
                        Brushes.Black, _
                        0, cheque_height + (Vert_StartBookMeasure * 3))


        g.DrawString("www.chequewriter.example", _
                    New Font("Arial", 11, FontStyle.Regular), _
                    Brushes.Black, _
                    0, _
                     e.PageBounds.Height - Vert_StartBookMeasure)

        Exit Sub
L0:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Print Sample - Printing Ruler", vbExclamation)
    End Sub

    ''' <summary>
    ''' The entered value times MScale is stored as ChequeTop. The same product is shown on the
    ''' miniature lblCheque at one-tenth pixel scale. InsertTop performs the reverse conversion.
    ''' </summary>
    Private Sub txtTop_ValueChanged(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) _
    Handles txtTop.ValueChanged
        ChequeTop = txtTop.Value * MScale
        lblCheque.Top = mGraphic.fTwipsToPixels(txtTop.Value * MScale, e_Vertical, Me) / 10
    End Sub

    ''' <summary>
    ''' Horizontal counterpart of txtTop_ValueChanged, updating ChequeLeft and the miniature's Left.
    ''' </summary>
    Private Sub txtLeft_ValueChanged(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
    Handles txtLeft.ValueChanged
        ChequeLeft = txtLeft.Value * MScale
        lblCheque.Left = mGraphic.fTwipsToPixels(txtLeft.Value * MScale, e_Horizontal, Me) / 10
    End Sub


    ''' <summary>
    ''' Switching between the two buttons can raise this handler and radioLandscape's. Both read the
    ''' Checked states instead of the sender, so running twice produces the same layout. The top
    ''' offset is then reset to zero through InsertTop.
    ''' </summary>
    Private Sub radioPortrait_CheckedChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
    Handles radioPortrait.CheckedChanged
        ShowChequeOrientation()
        InsertTop(0)
    End Sub


    Private Sub radioLandscape_CheckedChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) _
    Handles radioLandscape.CheckedChanged
        ShowChequeOrientation()
        InsertTop(0)
    End Sub
    ''' <summary>
    ''' Converts a pixel offset into twips, divides by MScale and rounds to two decimals through
    ''' Format and CDec before putting it in txtTop. Setting Value then lets txtTop_ValueChanged
    ''' update ChequeTop.
    ''' </summary>
    Private Sub InsertTop(ByVal lTop As Long)
        txtTop.Value = CDec(Format(mGraphic.fPixelsToTwips(lTop, e_Vertical, Me) / MScale, "0.00"))
    End Sub

    ''' <summary>
    ''' Same conversion as InsertTop, for the left offset in txtLeft.
    ''' </summary>
    Private Sub InsertLeft(ByVal lLeft As Long)
        txtLeft.Value = CDec(Format(mGraphic.fPixelsToTwips(lLeft, e_Horizontal, Me) / MScale, "0.00"))
    End Sub

    ''' <summary>
    ''' Sizes the one-tenth-scale paper preview from the paper-size choice and orientation, records
    ''' ChequeOrientation, and centres the preview in panPreview. If neither button is checked, or
    ''' the paper index is neither 0 nor 1, the size and orientation are left as they were and only
    ''' the centring runs.
    ''' </summary>
    Private Sub ShowChequeOrientation()

        'show the diagram based on the width paper setting
        If radioLandscape.Checked = True Then

            picLandscape.Visible = True
            picPortrait.Visible = False
            'Landscape
            Select Case cbo4PaperSize.SelectedIndex
                ' For A4, the landscape branch uses 11909 by 16834 twips, and the portrait branch
                ' below swaps the two values.
                Case 0 'A4

                    picPaper.Width = mGraphic.fTwipsToPixels(11909, e_Horizontal, Me) / 10
                    picPaper.Height = mGraphic.fTwipsToPixels(16834, e_Vertical, Me) / 10
                ' Index 1 makes the paper the same size as the cheque itself.
                Case 1
                    picPaper.Width = mGraphic.fTwipsToPixels(ChequeWidth, e_Horizontal, Me) / 10
                    picPaper.Height = mGraphic.fTwipsToPixels(ChequeHeight, e_Vertical, Me) / 10
            End Select
            ChequeOrientation = PageOrientation.Landscape

        ElseIf radioPortrait.Checked = True Then

            picPortrait.Visible = True
            picLandscape.Visible = False

            Select Case cbo4PaperSize.SelectedIndex
                Case 0 'A4

                    picPaper.Width = mGraphic.fTwipsToPixels(16834, e_Horizontal, Me) / 10
                    picPaper.Height = mGraphic.fTwipsToPixels(11909, e_Vertical, Me) / 10
                Case 1
                    picPaper.Width = mGraphic.fTwipsToPixels(ChequeWidth, e_Horizontal, Me) / 10
                    picPaper.Height = mGraphic.fTwipsToPixels(ChequeHeight, e_Vertical, Me) / 10
            End Select
            ChequeOrientation = PageOrientation.Portrait
        End If


        ' Centres the preview. Example: panPreview.Width = 200 and picPaper.Width = 120 give Left
        ' = 40. A preview larger than the panel gets a negative offset.
        picPaper.Top = (panPreview.Height - picPaper.Height) / 2

        picPaper.Left = (panPreview.Width - picPaper.Width) / 2

    End Sub
End Class
