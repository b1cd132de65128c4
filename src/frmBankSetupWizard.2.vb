' Runs a multi-page bank setup wizard and a drag-and-drop editor for placing labels on a cheque
' image. ShowPage shows exactly one panel for CurrentPage and sets PreviousPage and NextPage,
' which the Previous and Next buttons swap in and out. The rulers and the optional grid are
' painted from a pixel count per centimetre or inch and a fixed number of subdivisions. Dragging a
' label goes in order: mouse down copies the label into lblDragBox and sets CurrLabel, mouse move
' moves only the drag box, and mouse up moves the label there and places the eight Pictures
' handles around it. Option Strict Off allows the implicit narrowing used below, such as assigning
' sender to a Label and Double results to Integer or Long.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Strings
Partial Public Class frmBankSetupWizard
	Inherits System.Windows.Forms.Form

#Region "Private Event Procedures"

    Private Sub frmBankSetupWizard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' Arrow keys nudge the current label by one pixel, but only while it has focus and the
		' handles are showing. Pictures(0).Visible stands for all eight handles, so nudging is
		' ignored mid-drag, when OffPicHandle has hidden them. The handles are then repositioned
		' so they follow the label.
		If CurrLabel.Focused And Pictures(0).Visible And (e.KeyCode = System.Windows.Forms.Keys.Left Or e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Right Or e.KeyCode = System.Windows.Forms.Keys.Down) Then
			Select Case e.KeyCode
				Case System.Windows.Forms.Keys.Left 'Left Arrow
					CurrLabel.Left = CurrLabel.Left - 1
				Case System.Windows.Forms.Keys.Up 'Up Arrow
					CurrLabel.Top = CurrLabel.Top - 1
				Case System.Windows.Forms.Keys.Right 'Right Arrow
					CurrLabel.Left = CurrLabel.Left + 1
				Case System.Windows.Forms.Keys.Down 'Down Arrow
					CurrLabel.Top = CurrLabel.Top + 1
			End Select
			'Move handler along ond label
			PictureHandle(CurrLabel)
		End If
	End Sub

	''' <summary>
	''' The wizard always opens on the first page, and ShowPage sets the navigation targets from
	''' there.
	''' </summary>
	Private Sub frmBankSetupWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		CurrentPage = 1
		ShowPage()
	End Sub

    ''' <summary>
    ''' Every panel is hidden first, so only the one matching CurrentPage is visible afterwards.
    ''' Page numbers are 1 to 5 and then 9, and a CurrentPage outside those leaves every panel
    ''' hidden. Each case sets the button states and both neighbours, which overwrites whatever
    ''' btnNext_Click or btnPrevious_Click stored.
    ''' </summary>
    Private Sub ShowPage()
        pan1IntroInfo.Visible = False
        pan2Select.Visible = False
        pan3AdjustFields.Visible = False
        pan4PrintLoc.Visible = False
        pan5OtherSettings.Visible = False
        pan9Finish.Visible = False

        Select Case CurrentPage
            Case 1
                pan1IntroInfo.Visible = True
                btnNext.Enabled = True
                btnPrevious.Enabled = False
                btnFinish.Enabled = False
                txtBankName.Focus()
                PreviousPage = 0
                NextPage = 2
            Case 2
                pan2Select.Visible = True
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                btnFinish.Enabled = False
                PreviousPage = 1
                NextPage = 3
            Case 3
                pan3AdjustFields.Visible = True
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                btnFinish.Enabled = False
                PreviousPage = 2
                NextPage = 4
            Case 4
                pan4PrintLoc.Visible = True
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                btnFinish.Enabled = False
                ' Going back from page 4 lands on page 2 when the template radio is checked and on
                ' page 3 when the manual radio is checked. If neither is checked, PreviousPage
                ' keeps the value the navigation button set before calling ShowPage.
                If radio2SelectTemplate.Checked Then
                    PreviousPage = 2
                ElseIf radio2SelectManual.Checked Then
                    PreviousPage = 3
                End If
                NextPage = 5
            Case 5
                pan5OtherSettings.Visible = True
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                btnFinish.Enabled = False
                PreviousPage = 4
                ' Page 5 jumps straight to the finish page 9, because pages 6 to 8 have no panel.
                NextPage = 9
            ' NextPage is not set on the last page. Next is disabled there, so its stale value
            ' cannot be used.
            Case 9
                pan9Finish.Visible = True
                btnNext.Enabled = False
                btnPrevious.Enabled = True
                btnFinish.Enabled = True
                PreviousPage = 5
        End Select
    End Sub

	Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
		' CurrentPage becomes the stored previous page. ShowPage then recomputes both neighbours
		' for that page, so these assignments mostly matter where ShowPage leaves a neighbour
		' unset.
		NextPage = CurrentPage
		CurrentPage = PreviousPage
		ShowPage()
	End Sub

	Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
		' The page advances only when ValidatePage returns True; otherwise the user stays on the
		' current page with its inputs intact.
		If ValidatePage() Then
			PreviousPage = CurrentPage
			CurrentPage = NextPage
			ShowPage()
		End If
	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		'UPGRADE_NOTE: Object frmBankSetupWizard may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        Me.Close() : Me.Dispose()
	End Sub

	Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        ' The form closes only when SavingBank reports success, so a failed save leaves the wizard
        ' open with everything still entered.
        If SavingBank() Then
            'UPGRADE_NOTE: Object frmBankSetupWizard may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            Me.Close() : Me.Dispose()
        End If
    End Sub

    Private Sub txtBankCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankCode.LostFocus
        ' The bank code is normalised when the box loses focus: it is upper-cased and every space
        ' is removed, so " ab 12 " becomes "AB12".
        txtBankCode.Text = StrConv(txtBankCode.Text, vbUpperCase) ' change the text case back to upper case
        txtBankCode.Text = txtBankCode.Text.Replace(" ", String.Empty) 'remove all blank space
        txtBankCode.Text = txtBankCode.Text.Trim(" ") ' remove all extra blank space
    End Sub

    Private Sub chkPrintMemo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintMemo.CheckedChanged
        ' While RefreshInProgress is set, toggling the checkbox does not update the memo label;
        ' CheckPrintMemo can be called directly once the flag is cleared.
        If Not RefreshInProgress Then
            CheckPrintMemo()
        End If
    End Sub

    Private Sub CheckPrintMemo()
        ' Labels(13) is shown exactly when the print-memo checkbox is checked.
        If chkPrintMemo.Checked Then
            Labels(13).Visible = True
        Else
            Labels(13).Visible = False
        End If
    End Sub

    Private Sub radio2SelectTemplate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radio2SelectTemplate.CheckedChanged
        ' The radio that becomes checked enables its own group box and disables the other one. The
        ' radio being unchecked also raises CheckedChanged, but its test fails, so the two
        ' handlers never fight.
        If radio2SelectTemplate.Checked = True Then
            gb2Template.Enabled = True
            gb2Manual.Enabled = False
        End If
    End Sub

    Private Sub radio2SelectManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radio2SelectManual.CheckedChanged
        If radio2SelectManual.Checked = True Then
            gb2Template.Enabled = False
            gb2Manual.Enabled = True
        End If
    End Sub

    Private Sub radioCM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioCM.CheckedChanged
        ' CheckedChanged fires both for the radio being checked and for the one being unchecked,
        ' so one switch of units calls ChangeMeasurement twice.
        ChangeMeasurement()
    End Sub

    Private Sub radioInches_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioInches.CheckedChanged
        ChangeMeasurement()
    End Sub

    Private Sub cboDateType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDateType.SelectedIndexChanged
        If Not RefreshInProgress Then
            CheckDate()
        End If
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        On Error GoTo ErrHandler
        Dim RegKey As Microsoft.Win32.RegistryKey

        ' The settings key is opened writable; if it does not exist, OpenSubKey returns Nothing
        ' and the fixed default folder is used.
        RegKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)

        OpenFile.Title = "Import Bank Data"
        OpenFile.Multiselect = False
        If RegKey Is Nothing Then
            OpenFile.InitialDirectory = Application.StartupPath & "\Bank Files"
        Else
            ' GetValue returns the default Bank Files path when the EBF value is missing, so
            ' InitialDirectory always gets a path.
            OpenFile.InitialDirectory = RegKey.GetValue("EBF", Application.StartupPath & "\Bank Files") 'The EBF value is the location where the ebf backup file was located
        End If
        OpenFile.FileName = "" 'Clear off any file name that was used or not used before..
        OpenFile.Filter = "ezyCheque bank file (*.ebf)|*.ebf"

        If OpenFile.ShowDialog() = DialogResult.OK Then
            If System.IO.File.Exists(OpenFile.FileName) Then
                ' The listbox selection is cleared before the path is written, because
                ' lbTemplateFile_SelectedIndexChanged blanks lbl2TemplateFilePath. In the other
                ' order, that handler could erase the path just chosen.
                lbTemplateFile.ClearSelected()
                lbl2TemplateFilePath.Text = OpenFile.FileName
            End If
        End If

        ' The key is closed on the normal path here and in ErrHandler, so every open handle is
        ' released whether or not an error occurs.
        If RegKey IsNot Nothing Then RegKey.Close()
        RegKey = Nothing
        Exit Sub
ErrHandler:
        If RegKey IsNot Nothing Then RegKey.Close()
        MsgBox("Error #: " & Err.Number.ToString & vbNewLine & "Error Desc: " & Err.Description & vbNewLine & "Import Bank", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub lbTemplateFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTemplateFile.SelectedIndexChanged
        ' Picking a built-in template clears any imported file path, so only one template source
        ' is shown at a time.
        lbl2TemplateFilePath.Text = "" 'Remove the file name display when it selected via the listbox used within the software
    End Sub

    Private Sub txtChequeHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChequeHeight.ValueChanged
        If Not RefreshInProgress Then
            ' The control value is multiplied by mGraphic.MScale to get internal units. CLng
            ' rounds to the nearest whole number, with halves going to the even number (2.5 gives
            ' 2, 3.5 gives 4). Changes are ignored while RefreshInProgress is set.
            ChequeHeight = CLng(txtChequeHeight.Value * mGraphic.MScale)
            AdjustChequeSize()
        End If
    End Sub

    Private Sub txtChequeWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChequeWidth.ValueChanged
        If Not RefreshInProgress Then
            ' Width follows the same conversion as height, and AdjustChequeSize applies both
            ' stored dimensions.
            ChequeWidth = CLng(txtChequeWidth.Value * mGraphic.MScale)
            AdjustChequeSize()
        End If
    End Sub

    ''' <summary>
    ''' Draws the vertical ruler. Count is the number of pixels in one centimetre (567 twips) or one
    ''' inch (1440 twips), and maxI splits that unit into 10 or 20 ticks. For example, if Count is
    ''' 96 and maxI is 20, a tick is drawn every 4.8 pixels and a numbered full line every 96
    ''' pixels.
    ''' </summary>
    Private Sub picVRuler_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picVRuler.Paint
        Dim i, Count As Integer
        Dim tPos As Single
        Dim iCount As Integer = 1
        Dim rFont As System.Drawing.Font
        Dim maxI As Integer
        Dim rPos As Single

        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            Count = mGraphic.fTwipsToPixels(567, e_Vertical, Me)
            maxI = 10
        Else
            Count = mGraphic.fTwipsToPixels(1440, e_Vertical, Me)
            maxI = 20
        End If

        rFont = New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)
        tPos = Count / maxI

        ' The height is checked only before each whole unit, so the last unit's ticks can run past
        ' the bottom; GDI+ clips anything drawn outside the control.
        Do While tPos < picVRuler.Height
            For i = 1 To maxI
                ' Tick lengths by index: the last tick of a unit spans the full width and carries
                ' the unit number; the half-unit tick (5 of 10 or 10 of 20) spans half the width;
                ' all others span a quarter. With maxI = 10, maxI * 0.25 is 2.5, which no integer
                ' i ever equals.
                If i = maxI Then
                    'full line
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, 0.0!, tPos, picVRuler.Width, tPos)
                    ' The number is written at the unit line, counting 1, 2, 3 from the top edge.
                    e.Graphics.DrawString(iCount.ToString, rFont, Brushes.Black, 0.0!, tPos)
                ElseIf i = Int(maxI * 0.75) Then
                    rPos = picVRuler.Width - (picVRuler.Width * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, rPos, tPos, picVRuler.Width, tPos)
                ElseIf i = Int(maxI * 0.5) Then
                    rPos = picVRuler.Width - (picVRuler.Width * 0.5)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, rPos, tPos, picVRuler.Width, tPos)
                ElseIf i = maxI * 0.25 Then
                    rPos = picVRuler.Width - (picVRuler.Width * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, rPos, tPos, picVRuler.Width, tPos)
                Else
                    rPos = picVRuler.Width - (picVRuler.Width * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, rPos, tPos, picVRuler.Width, tPos)
                End If
                'increment by scale factor
                tPos = tPos + Count / maxI
            Next
            ' The label counter advances once per full unit, after all maxI ticks are drawn.
            iCount = iCount + 1
        Loop
        rFont.Dispose()

    End Sub

    ''' <summary>
    ''' Mirrors the vertical ruler along the width. It uses the same Count and maxI choice, and adds
    ''' the unit name in blue at the top-left corner.
    ''' </summary>
    Private Sub picHRuler_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picHRuler.Paint
        Dim i, Count As Integer
        Dim tPos As Single
        Dim iCount As Integer = 1
        Dim rFont As System.Drawing.Font
        Dim maxI As Integer
        Dim UnitName As String
        Dim rPos As Single

        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            Count = mGraphic.fTwipsToPixels(567, e_Vertical, Me)
            UnitName = "CM"
            maxI = 10
        Else
            Count = mGraphic.fTwipsToPixels(1440, e_Vertical, Me)
            UnitName = "Inch"
            maxI = 20
        End If

        rFont = New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)
        e.Graphics.DrawString(UnitName, rFont, Brushes.Blue, 1.0!, 0.0!)

        tPos = Count / maxI

        ' The width is checked only before each whole unit, so ticks in the last unit may be
        ' clipped at the right edge.
        Do While tPos < picHRuler.Width
            For i = 1 To maxI
                If i = maxI Then
                    'full line
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, tPos, 0.0!, tPos, picHRuler.Height)
                    e.Graphics.DrawString(iCount.ToString, rFont, Brushes.Black, tPos, 0.0!)
                ElseIf i = Int(maxI * 0.75) Then
                    rPos = picHRuler.Height - (picHRuler.Height * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, tPos, rPos, tPos, picHRuler.Height)
                ElseIf i = Int(maxI * 0.5) Then
                    rPos = picHRuler.Height - (picHRuler.Height * 0.5)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, tPos, rPos, tPos, picHRuler.Height)
                ElseIf i = maxI * 0.25 Then
                    rPos = picHRuler.Height - (picHRuler.Height * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, tPos, rPos, tPos, picHRuler.Height)
                Else
                    rPos = picHRuler.Height - (picHRuler.Height * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, tPos, rPos, tPos, picHRuler.Height)
                End If
                'increment by scale factor
                tPos = tPos + Count / maxI
            Next
            iCount = iCount + 1
        Loop
        rFont.Dispose()

    End Sub

    ''' <summary>
    ''' The grid is drawn only when chkDrawGrid is checked. iCount = maxI / 5 gives 2 lines per
    ''' centimetre or 4 per inch, so lines are spaced Count / iCount apart; with Count 96 in inch
    ''' mode that is every 24 pixels.
    ''' </summary>
    Private Sub picCheque_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCheque.Paint
        Dim iCount, i, Count As Integer
        Dim tPos As Single
        Dim maxI As Integer

        If chkDrawGrid.Checked = True Then 'Redraw grid
            If frmMain.chequeMeasurement = eMeasure.Centimeter Then
                Count = mGraphic.fTwipsToPixels(567, e_Vertical, Me)
                maxI = 10
            Else
                Count = mGraphic.fTwipsToPixels(1440, e_Vertical, Me)
                maxI = 20
            End If

            iCount = CInt(maxI / 5)

            tPos = Count / iCount
            ' Horizontal grid lines continue while tPos stays below the vertical ruler's height,
            ' which is kept at the same Top as picCheque by the scroll handler.
            Do While tPos < picVRuler.Height
                For i = 1 To iCount
                    e.Graphics.DrawLine(System.Drawing.Pens.DarkGray, 0.0!, tPos, picCheque.Width, tPos)
                    'increment by scale factor
                    tPos = tPos + Count / iCount
                Next i
            Loop
            ' tPos restarts at the first spacing so the vertical lines begin at the same offset as
            ' the horizontal ones.
            tPos = Count / iCount
            Do While tPos < picCheque.Width
                For i = 1 To iCount
                    ' draw first vertical line
                    e.Graphics.DrawLine(System.Drawing.Pens.DarkGray, tPos, 0.0!, tPos, picCheque.Height)
                    'increment by scale factor
                    tPos = tPos + Count / iCount
                Next i
            Loop
        End If
    End Sub

    Private Sub VScrollBar1_Scroll_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        ' The scroll value is scaled to a negative offset. For example, with Maximum 100 and
        ' LargeChange 10, a Value of 45 gives 45 / 90 * 100 = 50, so picCheque moves to Top -50.
        ' The vertical ruler is moved to the same Top so its marks stay lined up with the cheque.
        picCheque.Top = 0 - VScrollBar1.Value / (VScrollBar1.Maximum - VScrollBar1.LargeChange) * VScrollBar1.Maximum
        picVRuler.Top = picCheque.Top
    End Sub

    Private Sub HScrollBar1_Scroll_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        ' The same scaling is applied horizontally, and the top ruler follows picCheque.Left.
        picCheque.Left = 0 - HScrollBar1.Value / (HScrollBar1.Maximum - HScrollBar1.LargeChange) * HScrollBar1.Maximum
        picHRuler.Left = picCheque.Left
    End Sub

    ''' <summary>
    ''' None of these label handlers has a Handles clause, so each runs only on labels it is
    ''' attached to with AddHandler. A double-click reuses the font settings button's handler with
    ''' the label as sender.
    ''' </summary>
    Private Sub LabelMouseDoubleClickEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Call btnFontSettings_Click(sender, e)

    End Sub

    Private Sub LabelGotFocusEventProc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iCount As Integer
        ' When a label gains focus, all eight handles turn LimeGreen; LabelLostFocusEventProc
        ' turns them MediumPurple again.
        For iCount = 0 To 7
            ' set handle color for new object
            Pictures(iCount).BackColor = System.Drawing.Color.LimeGreen
        Next iCount
    End Sub

    Private Sub LabelLostFocusEventProc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iCount As Integer
        For iCount = 0 To 7
            ' set handle color for new object
            Pictures(iCount).BackColor = System.Drawing.Color.MediumPurple
        Next iCount
    End Sub

    ' Button 1 pressed; store initial position of button
    Public Sub LabelMouseDownEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        '' Determine which button was pressed.
        Dim tTemp As Label = sender 'assign sender object to tTemp button object
        ' Focusing the label is what lets the form's KeyDown arrow nudging act on it, since that
        ' handler tests CurrLabel.Focused.
        tTemp.Focus() ' show that button is active because it's got the focus

        ' Store initial drag position.
        RefreshDragBox(tTemp)

    End Sub

    Private Sub LabelMouseMoveEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim eTemp As Label
        Dim lNewLeft, lNewTop As Single

        ' Determine which button was pressed.
        eTemp = sender

        ' Procedure must have this for each control array
        '' Right button is not used when dragging
        If e.Button = System.Windows.Forms.MouseButtons.None Then
            ' With no button held, the flag is cleared so the next left-button move records a
            ' fresh grab point.
            buttonClick = False ' no mouse button pressed, reset 
        End If

        ' Left button is pressed; move button
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' The next instruction must be executed only when the left
            ' mouse button is pressed
            If buttonClick = True Then
                ' Turn off all handles
                OffPicHandle()
            Else ' just clicked - no movement - save coordinates
                ' On the first move of a drag, the pointer position inside the label is saved as
                ' the grab offset, and later moves keep that point under the cursor. For example,
                ' a label at Left 50 grabbed at X 10, with the pointer now at X 30, gives 50 + 30
                ' - 10 = 70. The label itself does not move during the drag, so e.X stays relative
                ' to its original position.
                buttonClick = True
                buttonLeft = e.X ' initial click coordinates
                buttonTop = e.Y
            End If
            lNewLeft = eTemp.Left + e.X - buttonLeft ' find change in x
            lNewTop = eTemp.Top + e.Y - buttonTop ' find change in y

            ' The new position is clamped so the label stays entirely inside picCheque. For
            ' example, with picCheque 200 high and the label 20 high, a top of 190 becomes 180,
            ' and a negative top becomes 0.
            If lNewTop < 0 Then ' check top
                lNewTop = 0
            ElseIf (lNewTop + eTemp.Height > picCheque.Height) Then
                lNewTop = picCheque.Height - eTemp.Height
            End If

            If (lNewLeft < 0) Then ' check left
                lNewLeft = 0
            ElseIf (lNewLeft + eTemp.Width > picCheque.Width) Then
                lNewLeft = picCheque.Width - eTemp.Width
            End If

            ' Only the drag box moves during the drag; the label stays put until the mouse is
            ' released.
            lblDragBox.Visible = True ' show drag box
            ' Place new coordinates.
            lblDragBox.Left = lNewLeft
            lblDragBox.Top = lNewTop
        End If
    End Sub

    Private Sub LabelMouseUpEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim eTemp As Label
        ' Determine which button was pressed.
        eTemp = sender

        ' Turn off drag box.
        lblDragBox.Visible = False

        ' Place button at new position.
        eTemp.Left = lblDragBox.Left ' obtains details from dragbox lable
        ' The label takes the drag box position. A click without movement leaves the box where
        ' RefreshDragBox put it, on the label, so the label does not move.
        eTemp.Top = lblDragBox.Top
        ' Show handles where ever found
        PictureHandle(eTemp)
        ' The handles hidden on the first drag move are shown again around the label's new
        ' position.
        OnPicHandle()
    End Sub

    ''' <summary>
    ''' Copies the label's size, text, alignment and font so the drag box looks like the label. It
    ''' also makes the label CurrLabel, which the KeyDown handler nudges.
    ''' </summary>
    Private Sub RefreshDragBox(ByVal newLabel As Label)
        ' Set dragbox position to label
        lblDragBox.Left = newLabel.Left
        lblDragBox.Top = newLabel.Top
        lblDragBox.Height = newLabel.Height
        lblDragBox.Width = newLabel.Width
        lblDragBox.Text = newLabel.Text
        lblDragBox.TextAlign = newLabel.TextAlign
        lblDragBox.Font = newLabel.Font
        CurrLabel = newLabel
        ' Show ("enable") selection handles
        OnPicHandle()
        ' Place selection handles around button.
        PictureHandle(CurrLabel)
    End Sub

    ''' <summary>
    ''' Centres the eight handles on the label's corners and edge midpoints, numbered clockwise from
    ''' 0 at the top-left. iOff is half a handle's height. For example, a label at Left 40, Top 20,
    ''' Width 100, Height 30 with 8-pixel handles gives iOff 4, so handle 2 sits at Left 136, Top 16
    ''' and handle 4 at Left 136, Top 46.
    ''' </summary>
    Private Sub PictureHandle(ByVal lblTemp As Label)
        Dim iOff As Long

        ' Make handle have an offset of four pixels, so that
        ' the picture's center is at the button's corner.
        iOff = Pictures(0).Height / 2

        ' Position handles around the labels.
        ' Place handles so that corners are at the corners of the label.
        ' Make cursor a directional arrow.
        ' Top left handle is 0
        Pictures(0).Top = lblTemp.Top - iOff
        Pictures(0).Left = lblTemp.Left - iOff
        Pictures(0).Cursor = System.Windows.Forms.Cursors.SizeNWSE
        ' Place these so they are centered vertically or
        ' horizontally on their sides.
        ' Top middle handle is 1
        Pictures(1).Top = lblTemp.Top - iOff
        Pictures(1).Left = lblTemp.Left - iOff + lblTemp.Width / 2
        Pictures(1).Cursor = System.Windows.Forms.Cursors.SizeNS
        ' Top right handle is 2
        Pictures(2).Top = lblTemp.Top - iOff
        Pictures(2).Left = lblTemp.Left - iOff + lblTemp.Width
        Pictures(2).Cursor = System.Windows.Forms.Cursors.SizeNESW
        ' Middle right handle is 3
        Pictures(3).Top = lblTemp.Top - iOff + lblTemp.Height / 2
        Pictures(3).Left = lblTemp.Left - iOff + lblTemp.Width
        Pictures(3).Cursor = System.Windows.Forms.Cursors.SizeWE
        ' Bottom right handle is 4
        Pictures(4).Top = lblTemp.Top - iOff + lblTemp.Height
        Pictures(4).Left = lblTemp.Left - iOff + lblTemp.Width
        Pictures(4).Cursor = System.Windows.Forms.Cursors.SizeNWSE
        ' Bottom middle handle is 5
        Pictures(5).Top = lblTemp.Top - iOff + lblTemp.Height
        Pictures(5).Left = lblTemp.Left - iOff + lblTemp.Width / 2
        Pictures(5).Cursor = System.Windows.Forms.Cursors.SizeNS
        ' Bottom left handle is 6
        Pictures(6).Top = lblTemp.Top - iOff + lblTemp.Height
        Pictures(6).Left = lblTemp.Left - iOff
        Pictures(6).Cursor = System.Windows.Forms.Cursors.SizeNESW
        ' Middle left handle is 7
        Pictures(7).Top = lblTemp.Top - iOff + lblTemp.Height / 2
        Pictures(7).Left = lblTemp.Left - iOff
        Pictures(7).Cursor = System.Windows.Forms.Cursors.SizeWE

    End Sub

    Private Sub OnPicHandle()
        Dim iCount As Integer

        ' Shows all eight handles. Visibility is only switched here and in OffPicHandle, never for
        ' one handle alone.
        For iCount = 0 To 7
            ' Initialize read-only display picture
            Pictures(iCount).Visible = True ' show handles on this label
        Next iCount
    End Sub

    Private Sub OffPicHandle()
        Dim iCount As Integer

        For iCount = 0 To 7
            ' Initialize read-only display picture
            Pictures(iCount).Visible = False ' handles not active, hide
        Next iCount
    End Sub

    ''' <summary>
    ''' Pressing the mouse on any handle it is attached to hides all the handles.
    ''' </summary>
    Public Sub PictureMouseDownEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Turn off all handles

        OffPicHandle()
    End Sub

#End Region

#Region "Events Component Declaration"

#End Region

End Class
