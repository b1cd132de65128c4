' Lets the user lay out where each printed field sits on a cheque for the selected bank. Load
' builds fifteen field labels and eight small resize handles on picCheque, fills the lists and
' combo boxes, and wires one set of mouse and focus handlers shared by all labels and one by all
' handles. Selecting a row in LBFields or pressing on a label makes that label CurrLabel, which
' the font button, the position boxes and the handle placement all act on. A drag moves only
' lblDragBox while the button is held, and MouseUp copies its position back to the label and
' re-places the handles. Rulers and an optional grid are drawn in centimetres or inches from twip
' counts converted to pixels, and the scroll bars move the cheque together with its rulers, while
' RefreshInProgress mutes several change handlers during a refresh.
Imports System.Drawing.Printing

Partial Public Class frmBankSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates every control the layout editor works on, once per load. The bank combo is refreshed
    ''' only after the labels and handles exist.
    ''' </summary>
    Private Sub frmBankSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim lCtr As Integer

        Cursor.Current = Cursors.WaitCursor

        MakeChanges = False

        cboDateType.Items.Add("Date - Normal")
        cboDateType.Items.Add("Date - ddMMyy")
        cboDateType.Items.Add("Date - ddMMyyyy")

        ' GetFiles lists the clang folder under the start-up directory, which must exist. Each
        ' file adds one cboLanguage entry titled by ReadLanguageTitle, and LanguagePath stores its
        ' path at the same index, so a combo index maps straight to a path.
        files = My.Computer.FileSystem.GetFiles(Application.StartupPath & "\clang")

        ReDim LanguagePath(files.Count)
        For lCtr = 0 To files.Count - 1
            Me.cboLanguage.Items.Add(ReadLanguageTitle(files(lCtr)))
            LanguagePath(lCtr) = files(lCtr)
        Next

        ' "[Default]" takes index 0, so installed printer n appears at combo index n + 1.
        Me.cboPrinterName.Items.Add("[Default]")
        For lCtr = 0 To PrinterSettings.InstalledPrinters.Count - 1
            Me.cboPrinterName.Items.Add(PrinterSettings.InstalledPrinters.Item(lCtr))
        Next

        ' The drag box is added before the handles and labels, so it comes first in picCheque's
        ' control collection and is drawn above them whenever a drag shows it.
        picCheque.Controls.Add(lblDragBox)
        ' Eight hidden 6-pixel handles, tagged 0 to 7. PictureHandle places them clockwise from
        ' the top-left corner: corners at even tags, edge midpoints at odd tags.
        For lCtr = 0 To 7
            Pictures(lCtr) = New PictureBox
            Pictures(lCtr).Left = 0
            Pictures(lCtr).Top = 0
            Pictures(lCtr).Visible = False
            Pictures(lCtr).BackColor = Color.MediumPurple
            Pictures(lCtr).Height = 6
            Pictures(lCtr).Width = 6
            Pictures(lCtr).Tag = lCtr
            picCheque.Controls.Add(Pictures(lCtr))

            ' All eight handles share these three handlers, so only the sender, for example its
            ' Tag, tells them apart.
            AddHandler Pictures(lCtr).MouseDown, AddressOf PictureMouseDownEventProc
            AddHandler Pictures(lCtr).MouseMove, AddressOf PictureMouseMoveEventProc
            AddHandler Pictures(lCtr).MouseUp, AddressOf PictureMouseUpEventProc
        Next

        ' The position in c becomes each label's Tag and matches the LBFields row with the same
        ' index: 0 date, 1 recipient, 2 amount, 3 and 4 amount in words, 5 to 12 the single date
        ' digits D1 to Y4, 13 company name or memo, 14 second recipient.
        Dim c() As String = New String() {"- Date -", "- Recipient -", "- Amount -", _
                                          "- Amount in Word #1 -", "- Amount in Word #2 -", _
                                          "D1", "D2", "M1", "M2", "Y1", "Y2", "Y3", "Y4", "- Company Name/Memo -", _
                                          "- Recipient 2 -"}
        'Applying Labels
        For lCtr = 0 To 14
            Labels(lCtr) = New Label
            Labels(lCtr).Left = 0
            Labels(lCtr).Top = 0
            Labels(lCtr).Name = "Label" & lCtr
            Labels(lCtr).Text = c(lCtr)
            Labels(lCtr).BackColor = Color.White
            Labels(lCtr).TextAlign = ContentAlignment.MiddleCenter
            Labels(lCtr).BorderStyle = BorderStyle.FixedSingle 'Enable this will show up the borders
            Labels(lCtr).Tag = lCtr
            picCheque.Controls.Add(Labels(lCtr))
            ' These run after the earlier TextAlign and BackColor lines, so each label ends with
            ' top-centred text on a transparent background.
            Labels(lCtr).TextAlign = System.Drawing.ContentAlignment.TopCenter
            Labels(lCtr).BackColor = System.Drawing.Color.Transparent

            AddHandler Labels(lCtr).MouseDown, AddressOf LabelMouseDownEventProc
            AddHandler Labels(lCtr).MouseMove, AddressOf LabelMouseMoveEventProc
            AddHandler Labels(lCtr).MouseUp, AddressOf LabelMouseUpEventProc
            ' A double-click opens the font dialog. The focus events recolour the handles while a
            ' label is focused.
            AddHandler Labels(lCtr).MouseDoubleClick, AddressOf LabelMouseDoubleClickEventProc
            AddHandler Labels(lCtr).GotFocus, AddressOf LabelGotFocusEventProc
            AddHandler Labels(lCtr).LostFocus, AddressOf LabelLostFocusEventProc
        Next

        ' Label 14 starts blank and hidden and has no LBFields row. LBFields_SelectedIndexChanged
        ' rejects any row whose label is hidden.
        Labels(14).Text = ""
        Labels(14).Visible = False

        ' Rows 0 to 13 follow the label order, so LBFields.SelectedIndex indexes Labels directly.
        Me.LBFields.Items.Add("Date")
        Me.LBFields.Items.Add("Recipient")
        Me.LBFields.Items.Add("Amount")
        Me.LBFields.Items.Add("Amount in Word #1")
        Me.LBFields.Items.Add("Amount in Word #2")
        Me.LBFields.Items.Add("Date - Day1")
        Me.LBFields.Items.Add("Date - Day2")
        Me.LBFields.Items.Add("Date - Month1")
        Me.LBFields.Items.Add("Date - Month2")
        Me.LBFields.Items.Add("Date - Year1")
        Me.LBFields.Items.Add("Date - Year2")
        Me.LBFields.Items.Add("Date - Year3")
        Me.LBFields.Items.Add("Date - Year4")
        Me.LBFields.Items.Add("Company Name/Note")

        cboSecureStyle.Items.Add("None")
        cboSecureStyle.Items.Add("Style 1")
        cboSecureStyle.Items.Add("Style 2")
        cboSecureStyle.Items.Add("Style 3")
        cboSecureStyle.Items.Add("Style 4")
        cboSecureStyle.Items.Add("Style 5")
        cboSecureStyle.Items.Add("Style 6")

        ' The form opens view-only; btnEdit_Click switches editing on.
        EnabledEdit(False)
        RefreshBanksCombo(frmMain.cboBanks.SelectedIndex)

        ' Checking a radio button raises its CheckedChanged handler, which calls
        ' ChangeMeasurement.
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            radioCM.Checked = True
        Else
            radioInches.Checked = True
        End If

        chkShowChequeImage.Checked = frmMain.ShowChequeImage
        chkDrawGrid.Checked = frmMain.ShowGridLine

        ' Timer1 is started only when FirstTime is True.
        If FirstTime = True Then
            Timer1.Start()
        End If

        Cursor.Current = Cursors.Default
    End Sub
    Private Sub btnSetupWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditWizard.Click
        frmBankSetupWizard.EditBank(BankID)
    End Sub

    ''' <summary>
    ''' Date checking runs for user changes only, not while a refresh fills the controls.
    ''' </summary>
    Private Sub cboDateType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDateType.SelectedIndexChanged
        If RefreshInProgress = True Then Exit Sub
        CheckDate()
    End Sub
    ''' <summary>
    ''' Leaving the box upper-cases the code, for example "abc" becomes "ABC".
    ''' </summary>
    Private Sub txtBankCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankCode.LostFocus
        Me.txtBankCode.Text = StrConv(txtBankCode.Text, VbStrConv.Uppercase)
    End Sub
    ''' <summary>
    ''' The box value is multiplied by MScale and rounded by CLng to a whole number, with halves
    ''' going to the even neighbour (1417.5 becomes 1418, 1416.5 becomes 1416). The cheque is then
    ''' resized and repositioned.
    ''' </summary>
    Private Sub txtChequeHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChequeHeight.ValueChanged
        If RefreshInProgress = True Then Exit Sub
        ChequeHeight = CLng(txtChequeHeight.Value * MScale)
        AdjustChequeSize()
        SetChequeLocation()
    End Sub
    Private Sub txtChequeWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChequeWidth.ValueChanged
        If RefreshInProgress = True Then Exit Sub
        ChequeWidth = CLng(txtChequeWidth.Value * MScale)
        AdjustChequeSize()
        SetChequeLocation()
    End Sub
    Private Sub btnChangeChequeLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeChequeLocation.Click
        frmChequeLocation.ShowDialog()
    End Sub
    ''' <summary>
    ''' The chosen font goes to CurrLabel. When CurrLabel is the whole date (Tag 0) or any date
    ''' digit (Tags 5 to 12), all nine date labels get it, so the digit fields print in the same
    ''' font as the date.
    ''' </summary>
    Private Sub btnFontSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFontSettings.Click
        FontDialog1.Font = CurrLabel.Font
        FontDialog1.ShowDialog(Me)
        CurrLabel.Font = FontDialog1.Font

        If CurrLabel.Tag = 0 Or (CurrLabel.Tag >= 5 And CurrLabel.Tag <= 12) Then
            Labels(0).Font = FontDialog1.Font
            Labels(5).Font = FontDialog1.Font           'D1
            Labels(6).Font = FontDialog1.Font           'D2
            Labels(7).Font = FontDialog1.Font           'M1
            Labels(8).Font = FontDialog1.Font           'M2
            Labels(9).Font = FontDialog1.Font           'Y1
            Labels(10).Font = FontDialog1.Font          'Y2
            Labels(11).Font = FontDialog1.Font          'Y3
            Labels(12).Font = FontDialog1.Font          'Y4
        Else
            CurrLabel.Font = FontDialog1.Font
        End If

        ' The drag box takes the new font and size from the label, so a later drag outline matches
        ' it.
        RefreshDragBox(CurrLabel)

        ShowFont()
    End Sub
    Private Sub LBFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBFields.SelectedIndexChanged
        ' A hidden label is refused and the selection goes back to CurrLabel's row. That
        ' assignment raises this handler again, now for a visible label.
        If Labels(LBFields.SelectedIndex).Visible = False Then 'Not Permanent Label
            MsgBox("Invalid field name.", MsgBoxStyle.Exclamation)
            LBFields.SelectedIndex = CType(CurrLabel.Tag, Integer)
            Exit Sub
        End If
        ' The drag box is synced before CurrLabel changes. The handles are then shown around the
        ' new label and its position is shown in the coordinate boxes.
        RefreshDragBox(Labels(LBFields.SelectedIndex))
        CurrLabel = Labels(LBFields.SelectedIndex)
        OnPicHandle()
        PictureHandle(CurrLabel)

        ShowFont()
        ShowCoordinate(CurrLabel.Left, CurrLabel.Top, CurrLabel.Width)
    End Sub
    ''' <summary>
    ''' Copies position, size, text, alignment and font, so the drag outline looks like the field
    ''' being moved.
    ''' </summary>
    Private Sub RefreshDragBox(ByVal newLabel As Label)
        lblDragBox.Left = newLabel.Left
        lblDragBox.Top = newLabel.Top
        lblDragBox.Height = newLabel.Height
        lblDragBox.Width = newLabel.Width
        lblDragBox.Text = newLabel.Text
        lblDragBox.TextAlign = newLabel.TextAlign
        lblDragBox.Font = newLabel.Font
    End Sub
    ''' <summary>
    ''' The three ValueChanged handlers move CurrLabel only once textFieldClick is True, which first
    ''' happens when one of the position boxes gets focus. Value changes before that leave the label
    ''' alone.
    ''' </summary>
    Private Sub txtFieldLeft_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFieldLeft.GotFocus
        textFieldClick = True
    End Sub
    Private Sub txtFieldLeft_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFieldLeft.ValueChanged
        If textFieldClick = True Then
            ' The value is scaled by MScale and rounded by CLng before conversion to pixels.
            ' Horizontal values pass e_Horizontal and vertical values e_Vertical, as in the paint
            ' handlers.
            CurrLabel.Left = fTwipsToPixels(CLng(txtFieldLeft.Value * MScale), e_Horizontal, Me)
            ' The handles follow the label at once. The drag box is not updated here.
            PictureHandle(CurrLabel)
        End If
    End Sub
    Private Sub txtFieldTop_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFieldTop.GotFocus
        textFieldClick = True
    End Sub
    Private Sub txtFieldTop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFieldTop.ValueChanged
        If textFieldClick = True Then
            ' Same conversion as the Left box, using the vertical direction.
            CurrLabel.Top = fTwipsToPixels(CLng(txtFieldTop.Value * MScale), e_Vertical, Me)
            PictureHandle(CurrLabel)
        End If
    End Sub
    Private Sub txtFieldWidth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFieldWidth.GotFocus
        textFieldClick = True
    End Sub
    Private Sub txtFieldWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFieldWidth.ValueChanged
        If textFieldClick Then
            ' Only the width changes. Height and the left edge stay, so the right-hand handles
            ' move.
            CurrLabel.Width = fTwipsToPixels(CLng(txtFieldWidth.Value * MScale), e_Horizontal, Me)
            PictureHandle(CurrLabel)
        End If
    End Sub
    ''' <summary>
    ''' Redrawn on every paint, so the font is created and disposed within each call.
    ''' </summary>
    Private Sub picVRuler_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picVRuler.Paint
        Dim i As Integer
        Dim s As Integer
        Dim w As System.Single
        Dim Num As Integer = 1
        Dim TicksPerUnit As Integer
        Dim cf As Font

        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            s = fTwipsToPixels(567, e_Vertical, Me)
            TicksPerUnit = 10
        Else
            s = fTwipsToPixels(1440, e_Vertical, Me)
            TicksPerUnit = 20
        End If
        cf = New Font("Tahoma", 8, FontStyle.Regular)
        ' s is the pixel length of one unit (567 twips per centimetre, 1440 twips per inch). Ticks
        ' are s / TicksPerUnit apart, e.g. millimetres when TicksPerUnit = 10, and the first tick
        ' is one step in, not at zero.
        w = CSng(s / TicksPerUnit)

        ' Each pass of the outer loop draws one whole unit of TicksPerUnit ticks and numbers its
        ' end, so the last unit may run past the ruler's edge.
        Do While w < picVRuler.Height
            For i = 1 To TicksPerUnit
                ' A full line and the unit number mark the end of each unit. In centimetres
                ' (TicksPerUnit = 10) the half-length tick falls at i = 5 and every other tick is
                ' quarter-length. In inches (TicksPerUnit = 20) the half-length tick falls at i = 10.
                If i = TicksPerUnit Then
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, 0, w, picVRuler.Width, w)
                    e.Graphics.DrawString(Num.ToString, cf, Brushes.Black, 0, w)
                ElseIf i = Int(TicksPerUnit * 0.75) Then
                    ' Tick lengths are fractions of the ruler width drawn from its right edge:
                    ' short ticks span the rightmost quarter and the half-unit tick spans the
                    ' rightmost half.
                    Dim x As Single = picVRuler.Width - (picVRuler.Width * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, x, w, picVRuler.Width, w)
                ElseIf i = Int(TicksPerUnit * 0.5) Then
                    Dim x As Single = picVRuler.Width - (picVRuler.Width * 0.5)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, x, w, picVRuler.Width, w)
                ElseIf i = TicksPerUnit * 0.25 Then
                    Dim x As Single = picVRuler.Width - (picVRuler.Width * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, x, w, picVRuler.Width, w)
                Else
                    Dim x As Single = picVRuler.Width - (picVRuler.Width * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, x, w, picVRuler.Width, w)
                End If
                ' s / TicksPerUnit is a floating division added to the Single w, so fractional
                ' tick spacing accumulates without rounding at each tick.
                w += s / TicksPerUnit

            Next i
            Num += 1
        Loop
        cf.Dispose()
    End Sub
    ''' <summary>
    ''' Mirrors the vertical ruler with vertical tick lines whose lengths are fractions of the ruler
    ''' height measured up from the bottom. The unit name is also drawn at the top-left.
    ''' </summary>
    Private Sub picHRuler_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picHRuler.Paint
        Dim i As Integer
        Dim s As Integer
        Dim w As Single
        Dim Num As Integer = 1
        Dim TicksPerUnit As Integer
        Dim cf As Font
        Dim WithInchCM As String

        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            s = fTwipsToPixels(567, e_Vertical, Me)
            WithInchCM = "CM"
            TicksPerUnit = 10
        Else
            s = fTwipsToPixels(1440, e_Vertical, Me)
            WithInchCM = "Inch"
            TicksPerUnit = 20
        End If
        cf = New Font("Tahoma", 8, FontStyle.Regular)
        ' The unit name is drawn at x = 1, ahead of the first tick, which sits one step in.
        e.Graphics.DrawString(WithInchCM, cf, Brushes.Blue, 1, 0)

        w = CSng(s / TicksPerUnit)
        Do While w < picHRuler.Width
            For i = 1 To TicksPerUnit
                If i = TicksPerUnit Then
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, w, 0, w, picHRuler.Height)
                    ' The unit number is drawn just right of its full-height line.
                    e.Graphics.DrawString(Num.ToString, cf, Brushes.Black, w, 0)
                ElseIf i = Int(TicksPerUnit * 0.75) Then
                    Dim y As Single = picHRuler.Height - (picHRuler.Height * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, w, y, w, picHRuler.Height)
                ElseIf i = Int(TicksPerUnit * 0.5) Then
                    Dim y As Single = picHRuler.Height - (picHRuler.Height * 0.5)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, w, y, w, picHRuler.Height)
                ElseIf i = TicksPerUnit * 0.25 Then
                    Dim y As Single = picHRuler.Height - (picHRuler.Height * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, w, y, w, picHRuler.Height)
                Else
                    Dim y As Single = picHRuler.Height - (picHRuler.Height * 0.25)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, w, y, w, picHRuler.Height)
                End If
                w += s / TicksPerUnit
            Next i
            Num += 1
        Loop
        cf.Dispose()

    End Sub
    ''' <summary>
    ''' Draws the grid only when chkDrawGrid is checked. LinesPerUnit is TicksPerUnit / 5, so 10
    ''' gives 2 lines per centimetre (every half centimetre) and 20 gives 4 per inch (every quarter
    ''' inch).
    ''' </summary>
    Private Sub picCheque_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCheque.Paint
        Dim i, s As Integer
        Dim w As Single
        Dim LinesPerUnit As Integer
        Dim TicksPerUnit As Integer
        If chkDrawGrid.Checked = True Then
            If frmMain.chequeMeasurement = eMeasure.Centimeter Then
                s = fTwipsToPixels(567, e_Vertical, Me)
                TicksPerUnit = 10
            Else
                s = fTwipsToPixels(1440, e_Vertical, Me)
                TicksPerUnit = 20
            End If
            LinesPerUnit = CInt(TicksPerUnit / 5)

            w = CSng(s / LinesPerUnit)
            ' Horizontal lines come first, then vertical ones. The inner loop can draw a few lines
            ' past the edge, and these are clipped to the control.
            Do While w < picCheque.Height
                For i = 1 To LinesPerUnit
                    e.Graphics.DrawLine(System.Drawing.Pens.DarkGray, 0, w, picCheque.Width, w)
                    w += s / LinesPerUnit
                Next i
            Loop

            w = CSng(s / LinesPerUnit)
            Do While w < picCheque.Width
                For i = 1 To LinesPerUnit
                    e.Graphics.DrawLine(System.Drawing.Pens.DarkGray, w, 0, w, picCheque.Height)
                    w += s / LinesPerUnit
                Next i
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Moves the cheque and the vertical ruler up by the scroll value so the two stay aligned.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        picCheque.Top = -VScrollBar1.Value
        picVRuler.Top = -VScrollBar1.Value
    End Sub
    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        picCheque.Left = -HScrollBar1.Value
        picHRuler.Left = -HScrollBar1.Value
    End Sub
    ''' <summary>
    ''' Switching units unchecks one radio button and checks the other, so both handlers fire and
    ''' ChangeMeasurement runs twice per switch.
    ''' </summary>
    Private Sub radioCM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioCM.CheckedChanged
        ChangeMeasurement()
    End Sub
    Private Sub radioInches_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioInches.CheckedChanged
        ChangeMeasurement()
    End Sub
    Private Sub cboBanks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBanks.SelectedIndexChanged
        ' While a refresh fills the combo, the selection change does not load a bank.
        If RefreshInProgress = True Then Exit Sub

        RetrieveBank()

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Adding is refused once cboBanks holds more than one item. Otherwise the wizard opens in
        ' add mode.
        If (Me.cboBanks.Items.Count > 1) Then
            MsgBox("Unable to add another bank's details." & vbNewLine & _
                   "You have reached the trial limit.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        frmBankSetupWizard.AddBank()
    End Sub
    ''' <summary>
    ''' Restores the normal buttons, switches editing off and reloads the current bank through
    ''' RetrieveBank.
    ''' </summary>
    Private Sub btnAddCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddCancel.Click
        Cursor = Cursors.WaitCursor
        btnAdd.Visible = True
        btnAddCancel.Visible = False
        btnEdit.Enabled = True
        EnabledEdit(False)
        RetrieveBank()
        Cursor = Cursors.Default
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Cursor.Current = Cursors.WaitCursor
        SavingBank()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Enters edit mode and disables Add and the wizard button until the edit is cancelled.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Cursor = Cursors.WaitCursor
        btnEdit.Visible = False
        btnEditCancel.Visible = True
        btnAdd.Enabled = False
        btnEditWizard.Enabled = False
        EnabledEdit(True)
        ' Disabled after EnabledEdit(True) has run, so the bank code box ends read-only whatever
        ' that call set.
        Me.txtBankCode.Enabled = False
        Me.txtBankName.Focus()
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Undoes btnEdit_Click's button states, switches editing off and reloads the bank through
    ''' RetrieveBank.
    ''' </summary>
    Private Sub btnEditCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCancel.Click
        Cursor = Cursors.WaitCursor
        btnEdit.Visible = True
        btnEditCancel.Visible = False
        btnAdd.Enabled = True
        btnEditWizard.Enabled = True
        EnabledEdit(False)
        RetrieveBank()
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteBank()
    End Sub

    Private Sub VScrollBar1_Scroll_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        ' Value / (Maximum - LargeChange) is the fraction of the reachable scroll range, scaled up
        ' to Maximum. With Maximum 100 and LargeChange 10, Value 45 gives Top -50 and Value 90
        ' gives Top -100. The ruler copies Top so both stay aligned.
        picCheque.Top = -(VScrollBar1.Value / (VScrollBar1.Maximum - VScrollBar1.LargeChange)) * VScrollBar1.Maximum
        picVRuler.Top = picCheque.Top
    End Sub

    Private Sub HScrollBar1_Scroll_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        ' Same scaling as the vertical bar, applied to Left and the horizontal ruler.
        picCheque.Left = -(HScrollBar1.Value / (HScrollBar1.Maximum - HScrollBar1.LargeChange)) * HScrollBar1.Maximum
        picHRuler.Left = picCheque.Left
    End Sub

    Private Sub LabelMouseDoubleClickEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' MouseDown has already made the clicked label CurrLabel, so the dialog edits that label.
        btnFontSettings_Click(sender, e)
    End Sub
    Private Sub LabelGotFocusEventProc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lCtr As Integer
        For lCtr = 0 To 7
            ' Handles turn green while a label has focus. MouseDown gives the pressed label focus.
            Pictures(lCtr).BackColor = Color.LimeGreen
        Next
    End Sub
    Private Sub LabelLostFocusEventProc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lCtr As Integer
        For lCtr = 0 To 7
            Pictures(lCtr).BackColor = Color.MediumPurple
        Next
    End Sub
    ''' <summary>
    ''' Setting SelectedIndex runs LBFields_SelectedIndexChanged, which makes this label CurrLabel
    ''' and syncs the drag box and handles. The drag box is synced here too, because that handler
    ''' does not run when the label is already selected, for example after the position boxes
    ''' moved it.
    ''' </summary>
    Public Sub LabelMouseDownEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lbl As Label = CType(sender, Label)
        LBFields.SelectedIndex = CInt(lbl.Tag)
        RefreshDragBox(lbl)
        TabControl1.SelectTab("TabPage2")
        lbl.Focus()
    End Sub
    Private Sub LabelMouseMoveEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' On the first move with the left button held, the cursor's offset inside the label is
        ' stored. Each later position is the label origin plus the cursor minus that offset,
        ' clamped inside picCheque. Example: a label at Left 100 grabbed at X 10, with the cursor
        ' now at X 25, gives newLeft 115. On a cheque 500 wide, an 80-wide label asking for 450 is
        ' clamped to 420.
        Dim lbl As Label = CType(sender, Label)
        Dim newLeft, newTop As Single

        ' Any move with no button held clears buttonClick, so the next drag records a fresh grab
        ' offset.
        If e.Button = MouseButtons.None Then
            buttonClick = False
        End If
        If e.Button = MouseButtons.Left Then
            If buttonClick = False Then
                buttonClick = True
                buttonLeft = e.X
                buttonTop = e.Y
            Else
                ' Handles are hidden from the second dragging move onward. The label itself stays
                ' put until MouseUp.
                OffPicHandle()
            End If
            newLeft = (lbl.Left + e.X) - buttonLeft
            newTop = (lbl.Top + e.Y) - buttonTop
            If newTop < 0 Then
                newTop = 0
            ElseIf newTop + lbl.Height > picCheque.Height Then
                newTop = picCheque.Height - lbl.Height
            End If
            If newLeft < 0 Then
                newLeft = 0
            ElseIf newLeft + lbl.Width > picCheque.Width Then
                newLeft = picCheque.Width - lbl.Width
            End If
            lblDragBox.Visible = True
            lblDragBox.Left = CInt(newLeft)
            lblDragBox.Top = CInt(newTop)
            ' The coordinate boxes show the position the label will take on release.
            ShowCoordinate(CLng(newLeft), CLng(newTop), lbl.Width)
        End If
    End Sub
    ''' <summary>
    ''' On a click with no drag, the drag box still matches the label, because MouseDown ran
    ''' RefreshDragBox, so the label does not move.
    ''' </summary>
    Private Sub LabelMouseUpEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lbl As Label = CType(sender, Label)
        lblDragBox.Visible = False
        lbl.Left = lblDragBox.Left
        lbl.Top = lblDragBox.Top
        ' The handles are re-placed around the label's new position and shown again.
        PictureHandle(lbl)
        OnPicHandle()
    End Sub
    Private Sub PictureHandle(ByVal lblTemp As Label)
        ' Centres each handle on a corner or edge midpoint of the label. With half = 3 and a label
        ' at Left 100, Top 50, Width 80, Height 20: handle 0 sits at (97, 47), handle 1 at (137,
        ' 47), handle 3 at (177, 57) and handle 4 at (177, 67). Each cursor shows the resize
        ' direction. Visibility is left to OnPicHandle and OffPicHandle.
        Dim half As Long = CLng(Pictures(0).Height / 2)

        Pictures(0).Top = CInt(lblTemp.Top - half)
        Pictures(0).Left = CInt(lblTemp.Left - half)
        Pictures(0).Cursor = Cursors.SizeNWSE

        Pictures(1).Top = CInt(lblTemp.Top - half)
        Pictures(1).Left = CInt(lblTemp.Left - half + lblTemp.Width / 2)
        Pictures(1).Cursor = Cursors.SizeNS

        Pictures(2).Top = CInt(lblTemp.Top - half)
        Pictures(2).Left = CInt(lblTemp.Left - half + lblTemp.Width)
        Pictures(2).Cursor = Cursors.SizeNESW

        Pictures(3).Top = CInt(lblTemp.Top - half + lblTemp.Height / 2)
        Pictures(3).Left = CInt(lblTemp.Left - half + lblTemp.Width)
        Pictures(3).Cursor = Cursors.SizeWE

        Pictures(4).Top = CInt(lblTemp.Top - half + lblTemp.Height)
        Pictures(4).Left = CInt(lblTemp.Left - half + lblTemp.Width)
        Pictures(4).Cursor = Cursors.SizeNWSE

        Pictures(5).Top = CInt(lblTemp.Top - half + lblTemp.Height)
        Pictures(5).Left = CInt(lblTemp.Left - half + lblTemp.Width / 2)
        Pictures(5).Cursor = Cursors.SizeNS

        Pictures(6).Top = CInt(lblTemp.Top - half + lblTemp.Height)
        Pictures(6).Left = CInt(lblTemp.Left - half)
        Pictures(6).Cursor = Cursors.SizeNESW

        Pictures(7).Top = CInt(lblTemp.Top - half + lblTemp.Height / 2)
        Pictures(7).Left = CInt(lblTemp.Left - half)
        Pictures(7).Cursor = Cursors.SizeWE
    End Sub
    ''' <summary>
    ''' Shows all eight handles.
    ''' </summary>
    Private Sub OnPicHandle()
        Dim lCtr As Integer
        For lCtr = 0 To 7
            Pictures(lCtr).Visible = True
        Next
    End Sub
    ''' <summary>
    ''' Hides all eight handles.
    ''' </summary>
    Private Sub OffPicHandle()
        Dim lCtr As Integer
        For lCtr = 0 To 7
            Pictures(lCtr).Visible = False
        Next
    End Sub
    Public Sub PictureMouseDownEventProc(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Hides the handles when one is pressed.
        OffPicHandle()
        ' A resize starts from the field as it is now, also after the position boxes moved it.
        RefreshDragBox(CurrLabel)
    End Sub
End Class
