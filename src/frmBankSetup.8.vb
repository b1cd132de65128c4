' Loads, lists, deletes and resets the cheque layouts stored per bank in the BankDetails table,
' reached through the shared ChequeDB ADO connection, and shows them in this setup form.
' RefreshBanksCombo refills the bank list. When rows exist it selects one and calls RetrieveBank,
' which reads that bank's row, turns the stored twip positions into pixel positions for the Labels
' array and then re-runs the layout helpers. With no rows, DefaultAll and the same helpers reset
' the form instead. DeleteBank removes the loaded BankID inside a transaction and reloads the list
' at index 0, while ChangeMeasurement and CheckDate switch units and date-label visibility.
Imports ADODB

Partial Public Class frmBankSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the BankDetails row whose BankCode matches GetBankCode applied to the combo text, and
    ''' copies every column into form controls and form-level cheque state. Any runtime error jumps
    ''' to errHandler, which reports it and still closes the recordset and clears the flags.
    ''' </summary>
    Private Sub RetrieveBank()
        On Error GoTo errHandler
        
        Dim rsCheque As New Recordset
        Dim sFontName As String
        Dim lFontSize As Long
        Dim lFontStyle As FontStyle
        Dim i As Integer
        
        Cursor.Current = Cursors.WaitCursor
        RefreshInProgress = True

        Dim cmdBank As New ADODB.Command
        cmdBank.ActiveConnection = ChequeDB
        cmdBank.CommandText = "SELECT * FROM BankDetails WHERE BankCode = ?"
        ' The code is bound as a 255-character wide-string input parameter for the "?" placeholder
        ' rather than joined into the SQL text.
        cmdBank.Parameters.Append(cmdBank.CreateParameter("BankCode", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, GetBankCode(cboBanks.Text)))
        
        With rsCheque
            .Open(cmdBank, , CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If .EOF = True Then
                MsgBox("No bank data found.", MsgBoxStyle.Exclamation)
                ' With no matching row the form falls back to defaults, and the recordset is still
                ' closed after the With block.
                DefaultAll()
            Else
                BankID = .Fields("ID").Value
                txtBankName.Text = .Fields("BankName").Value
                txtBankCode.Text = .Fields("BankCode").Value
                txtAccNo.Text = .Fields("AccNo").Value
                txtChequeNo.Text = .Fields("ChequeRunNo").Value
                txtBranch.Text = .Fields("Branch").Value
                cboLanguage.Text = .Fields("AmountLanguage").Value
                ImagePath = .Fields("ChequeImgPath").Value
                ' Right after a load, ImagePathTemp holds the same stored path as ImagePath.
                ImagePathTemp = ImagePath

                cboPrinterName.Text = CStr(.Fields("PrinterName").Value)
                ' The printer combo's change handler is called directly after the printer text is
                ' set, so it runs before the stored paper source is applied on the next statement.
                cboPrinterName_SelectedIndexChanged()

                cboPaperSource.Text = CStr(.Fields("PrinterPaperSource").Value)
                PaperSize = CStr(.Fields("PrinterPaperSize").Value)

                ChequeOrientation = .Fields("Orientation").Value
                ChequeWidth = .Fields("ChequeWidth").Value
                ChequeHeight = .Fields("ChequeHeight").Value
                ChequeTop = .Fields("ChequeTop").Value
                ChequeLeft = .Fields("ChequeLeft").Value

                ' The stored DateType is used as a combo index, so it must fall inside the combo's
                ' item range.
                cboDateType.SelectedIndex = .Fields("DateType").Value
                ' Positions and widths are stored in twips and converted to pixels against this
                ' form, horizontal for Left/Width and vertical for Top. Label 0 is the date, 1 the
                ' recipient, 2 the amount, 3 and 4 the two word lines, 5 to 12 the split date
                ' digits and 13 the memo.
                Labels(0).Left = fTwipsToPixels(.Fields("DateLeft").Value, e_Horizontal, Me)
                Labels(0).Top = fTwipsToPixels(.Fields("DateTop").Value, e_Vertical, Me)
                Labels(0).Width = fTwipsToPixels(.Fields("DateWidth").Value, e_Horizontal, Me)
                sFontName = .Fields("DateFont").Value
                lFontSize = .Fields("DateFontSize").Value
                lFontStyle = .Fields("DateFontStyle").Value
                ' The stored size is read as a whole number and widened to Single for the Font
                ' constructor, and the style column is used directly as a FontStyle value.
                Labels(0).Font = New Font(sFontName, CSng(lFontSize), lFontStyle)

                Labels(1).Left = fTwipsToPixels(.Fields("RecipientLeft").Value, e_Horizontal, Me)
                Labels(1).Top = fTwipsToPixels(.Fields("RecipientTop").Value, e_Vertical, Me)
                Labels(1).Width = fTwipsToPixels(.Fields("RecipientWidth").Value, e_Horizontal, Me)
                sFontName = .Fields("RecipientFont").Value
                lFontSize = .Fields("RecipientFontSize").Value
                lFontStyle = .Fields("RecipientFontStyle").Value
                Labels(1).Font = New Font(sFontName, CSng(lFontSize), lFontStyle)

                Labels(2).Left = fTwipsToPixels(.Fields("AmountLeft").Value, e_Horizontal, Me)
                Labels(2).Top = fTwipsToPixels(.Fields("AmountTop").Value, e_Vertical, Me)
                Labels(2).Width = fTwipsToPixels(.Fields("AmountWidth").Value, e_Horizontal, Me)
                sFontName = .Fields("AmountFont").Value
                lFontSize = .Fields("AmountFontsize").Value
                lFontStyle = .Fields("AmountFontStyle").Value
                Labels(2).Font = New Font(sFontName, CSng(lFontSize), lFontStyle)

                Labels(3).Left = fTwipsToPixels(.Fields("Word1Left").Value, e_Horizontal, Me)
                Labels(3).Top = fTwipsToPixels(.Fields("Word1Top").Value, e_Vertical, Me)
                Labels(3).Width = fTwipsToPixels(.Fields("Word1Width").Value, e_Horizontal, Me)
                sFontName = .Fields("Word1Font").Value
                lFontSize = .Fields("Word1FontSize").Value
                lFontStyle = .Fields("Word1FontStyle").Value
                Labels(3).Font = New Font(sFontName, CSng(lFontSize), lFontStyle)

                Labels(4).Left = fTwipsToPixels(.Fields("Word2Left").Value, e_Horizontal, Me)
                Labels(4).Top = fTwipsToPixels(.Fields("Word2Top").Value, e_Vertical, Me)
                Labels(4).Width = fTwipsToPixels(.Fields("Word2Width").Value, e_Horizontal, Me)
                sFontName = .Fields("Word2Font").Value
                lFontSize = .Fields("Word2FontSize").Value
                lFontStyle = .Fields("Word2FontStyle").Value
                Labels(4).Font = New Font(sFontName, CSng(lFontSize), lFontStyle)

                ' The eight split-date labels take their own position and width, two day, two
                ' month and four year, but share one font, which is applied in the loop below.
                Labels(5).Left = fTwipsToPixels(.Fields("SDateD1Left").Value, e_Horizontal, Me)
                Labels(5).Top = fTwipsToPixels(.Fields("SDateD1Top").Value, e_Vertical, Me)
                Labels(5).Width = fTwipsToPixels(.Fields("SDateD1Width").Value, e_Horizontal, Me)
                Labels(6).Left = fTwipsToPixels(.Fields("SDateD2Left").Value, e_Horizontal, Me)
                Labels(6).Top = fTwipsToPixels(.Fields("SDateD2Top").Value, e_Vertical, Me)
                Labels(6).Width = fTwipsToPixels(.Fields("SDateD2Width").Value, e_Horizontal, Me)

                Labels(7).Left = fTwipsToPixels(.Fields("SDateM1Left").Value, e_Horizontal, Me)
                Labels(7).Top = fTwipsToPixels(.Fields("SDateM1Top").Value, e_Vertical, Me)
                Labels(7).Width = fTwipsToPixels(.Fields("SDateM1Width").Value, e_Horizontal, Me)
                Labels(8).Left = fTwipsToPixels(.Fields("SDateM2Left").Value, e_Horizontal, Me)
                Labels(8).Top = fTwipsToPixels(.Fields("SDateM2Top").Value, e_Vertical, Me)
                Labels(8).Width = fTwipsToPixels(.Fields("SDateM2Width").Value, e_Horizontal, Me)

                Labels(9).Left = fTwipsToPixels(.Fields("SDateY1Left").Value, e_Horizontal, Me)
                Labels(9).Top = fTwipsToPixels(.Fields("SDateY1Top").Value, e_Vertical, Me)
                Labels(9).Width = fTwipsToPixels(.Fields("SDateY1Width").Value, e_Horizontal, Me)
                Labels(10).Left = fTwipsToPixels(.Fields("SDateY2Left").Value, e_Horizontal, Me)
                Labels(10).Top = fTwipsToPixels(.Fields("SDateY2Top").Value, e_Vertical, Me)
                Labels(10).Width = fTwipsToPixels(.Fields("SDateY2Width").Value, e_Horizontal, Me)
                Labels(11).Left = fTwipsToPixels(.Fields("SDateY3Left").Value, e_Horizontal, Me)
                Labels(11).Top = fTwipsToPixels(.Fields("SDateY3Top").Value, e_Vertical, Me)
                Labels(11).Width = fTwipsToPixels(.Fields("SDateY3Width").Value, e_Horizontal, Me)
                Labels(12).Left = fTwipsToPixels(.Fields("SDateY4Left").Value, e_Horizontal, Me)
                Labels(12).Top = fTwipsToPixels(.Fields("SDateY4Top").Value, e_Vertical, Me)
                Labels(12).Width = fTwipsToPixels(.Fields("SDateY4Width").Value, e_Horizontal, Me)

                sFontName = .Fields("SDateFont").Value
                lFontSize = .Fields("SDateFontSize").Value
                lFontStyle = .Fields("SDateFontStyle").Value
                For i = 5 To 12
                    Labels(i).Font = New Font(sFontName, CSng(lFontSize), lFontStyle)
                Next

                chkPrintMemo.Checked = .Fields("PrintMemo").Value
                Labels(13).Left = fTwipsToPixels(.Fields("MemoLeft").Value, e_Horizontal, Me)
                Labels(13).Top = fTwipsToPixels(.Fields("MemoTop").Value, e_Vertical, Me)
                Labels(13).Width = fTwipsToPixels(.Fields("MemoWidth").Value, e_Horizontal, Me)
                sFontName = .Fields("MemoFont").Value
                lFontSize = .Fields("MemoFontSize").Value
                lFontStyle = .Fields("MemoFontStyle").Value
                Labels(13).Font = New Font(sFontName, CSng(lFontSize), lFontStyle)

                cboSecureStyle.SelectedIndex = .Fields("SecureStyle").Value
                txtSecureChar.Text = CStr(.Fields("SecureChar").Value)
                ' Checked is set False and then True so that CheckedChanged fires even when the
                ' box was already checked.
                chkShowChequeImage.Checked = False
                chkShowChequeImage.Checked = True

                ' Twips are divided by the current unit scale, so a stored ChequeHeight of 5760
                ' shows as 4 with the inch scale of 1440, or about 10.16 with the centimetre scale
                ' of 567.
                txtChequeHeight.Value = CDec(ChequeHeight / mGraphic.MScale)
                txtChequeWidth.Value = CDec(ChequeWidth / mGraphic.MScale)

                ' These run only after every field is loaded: cheque size, then date-label
                ' visibility, then memo, then location, before the image flag is reset.
                AdjustChequeSize()
                CheckDate()
                CheckPrintMemo()
                SetChequeLocation()
                OffPicHandle()
                ChangePic = False
            End If
        End With
        rsCheque.Close()
        rsCheque = Nothing

        RefreshInProgress = False
        Cursor.Current = Cursors.Default
        Exit Sub
errHandler:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Retrieve Bank", MsgBoxStyle.Exclamation)
        ' The error may come before Open succeeds, so the recordset is closed only when it is
        ' actually open.
        If rsCheque.State = ObjectStateEnum.adStateOpen Then rsCheque.Close()
        RefreshInProgress = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes the bank whose ID was stored by the last RetrieveBank, after a Yes/No confirmation.
    ''' </summary>
    Private Sub DeleteBank()
        On Error GoTo errHandler

        ' The prompt shows the code taken from the combo text, but the delete is keyed on BankID,
        ' so both rely on RetrieveBank having run for the current selection.
        Select Case MsgBox("Are you sure you want to delete " & GetBankCode(cboBanks.Text) & " Bank's cheque details?", MsgBoxStyle.YesNo, "Delete")
            Case MsgBoxResult.Yes
                Cursor.Current = Cursors.WaitCursor
                ChequeDB.BeginTrans()
                ' A failed delete rolls back the transaction begun here before its message.
                On Error GoTo RollBack
                ChequeDB.Execute("DELETE * FROM BankDetails WHERE ID = " & BankID & "")
                ChequeDB.CommitTrans()
                On Error GoTo errHandler
                ' The list is rebuilt and the first bank is loaded, and MakeChanges records that
                ' the stored data changed.
                RefreshBanksCombo(0)
                MakeChanges = True
                Cursor.Current = Cursors.Default
            Case MsgBoxResult.No
                Exit Sub
        End Select
        Exit Sub
' After the rollback, execution falls through into errHandler, so the error is still reported.
RollBack:
        ChequeDB.RollbackTrans()
errHandler:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Delete Bank", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Clears and refills the bank combo from BankDetails ordered by ID, then loads the bank at
    ''' BankIndex. An out-of-range index raises an error that errHandler reports.
    ''' </summary>
    Public Sub RefreshBanksCombo(ByVal BankIndex As Long)
        On Error GoTo errHandler

        Dim rsBank As New Recordset
        
        Cursor.Current = Cursors.WaitCursor
        RefreshInProgress = True

        cboBanks.Items.Clear()

        With rsBank
            If .State = ObjectStateEnum.adStateOpen Then .Close()
            .Open("SELECT * FROM BankDetails ORDER BY ID", ChequeDB, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            ' With an empty table there is nothing to edit or delete, so those buttons are
            ' disabled and the layout goes back to defaults.
            If .EOF = True Then
                btnDelete.Enabled = False
                btnEdit.Enabled = False
                DefaultAll()
                AdjustChequeSize()
                CheckDate()
                CheckPrintMemo()
                ' Skips RetrieveBank and goes straight to closing the recordset.
                GoTo Leave
            Else
                btnDelete.Enabled = True
                btnEdit.Enabled = True
                While .EOF = False
                    ' Each item reads "code - name". RetrieveBank passes this text to GetBankCode
                    ' to get its lookup key.
                    cboBanks.Items.Add(.Fields("BankCode").Value & " - " & .Fields("BankName").Value)
                    .MoveNext()
                End While
                cboBanks.SelectedIndex = BankIndex
                ' RetrieveBank clears RefreshInProgress itself before it returns, so the flag is
                ' already False when this method reaches its own reset.
                RetrieveBank()
            End If
        End With
Leave:
        rsBank.Close()
        rsBank = Nothing

        RefreshInProgress = False
        Cursor.Current = Cursors.Default
        Exit Sub
errHandler:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Refresh Bank", MsgBoxStyle.Exclamation)
        If rsBank.State = ObjectStateEnum.adStateOpen Then rsBank.Close()
        RefreshInProgress = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Switches between centimetre and inch display by changing MScale, the number of twips per
    ''' unit (567 per cm, 1440 per inch), and then redraws the rulers and cheque. All stored values
    ''' stay in twips. There is no error handler here, so any error goes to the caller.
    ''' </summary>
    Private Sub ChangeMeasurement()
        Cursor.Current = Cursors.WaitCursor
        RefreshInProgress = True

        If radioCM.Checked = True Then
            My.Forms.frmMain.chequeMeasurement = eMeasure.Centimeter
            mGraphic.MScale = 567
            lblMeasure1.Text = "CM"
            lblMeasure2.Text = "CM"
            lblMeasure3.Text = "CM"
            lblMeasure4.Text = "CM"
            lblMeasure5.Text = "CM"
        Else
            My.Forms.frmMain.chequeMeasurement = eMeasure.Inch
            mGraphic.MScale = 1440
            lblMeasure1.Text = "Inches"
            lblMeasure2.Text = "Inches"
            lblMeasure3.Text = "Inches"
            lblMeasure4.Text = "Inches"
            lblMeasure5.Text = "Inches"
        End If

        picHRuler.Invalidate()
        picVRuler.Invalidate()

        picCheque.Invalidate()

        ' For example, a ChequeWidth of 11664 twips shows as 8.1 inches or about 20.57 cm.
        txtChequeHeight.Value = CDec(ChequeHeight / mGraphic.MScale)
        txtChequeWidth.Value = CDec(ChequeWidth / mGraphic.MScale)
        ' Label positions are kept in pixels, so they are converted back to twips before scaling.
        ' CurrLabel must already be set, which DefaultAll and CheckDate do.
        txtFieldLeft.Value = CDec(fPixelsToTwips(CurrLabel.Left, e_Horizontal, Me) / mGraphic.MScale)
        txtFieldTop.Value = CDec(fPixelsToTwips(CurrLabel.Top, e_Vertical, Me) / mGraphic.MScale)
        txtFieldWidth.Value = CDec(fPixelsToTwips(CurrLabel.Width, e_Horizontal, Me) / mGraphic.MScale)

        RefreshInProgress = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets the 14 labels, all combos and text fields, and the cheque geometry to fixed starting
    ''' values. There is no error handler, so any failure goes to the caller's handler.
    ''' </summary>
    Private Sub DefaultAll()
        Cursor.Current = Cursors.WaitCursor

        Dim i As Integer
        ' The arrays are indexed by label number and given in twips. The split-date labels 5 to 12
        ' start at 6360 and step 360 apart up to 8880, all on row 360.
        Dim arrlngLeft() As Long = {6360, 600, 6240, 720, 240, 6360, 6720, 7080, 7440, 7800, 8160, 8520, 8880, 240}
        Dim arrlngTop() As Long = {360, 1440, 1800, 1920, 2400, 360, 360, 360, 360, 360, 360, 360, 360, 2880}
        Dim arrlngWidth() As Long = {1575, 4695, 1695, 5295, 5655, 305, 305, 305, 305, 305, 305, 305, 305, 5655}
        Dim arrlngHeight() As Long = {305, 305, 305, 305, 305, 305, 305, 305, 305, 305, 305, 305, 305, 305}
        For i = 0 To 13
            Labels(i).Left = fTwipsToPixels(arrlngLeft(i), e_Horizontal, Me)
            Labels(i).Top = fTwipsToPixels(arrlngTop(i), e_Vertical, Me)
            Labels(i).Width = fTwipsToPixels(arrlngWidth(i), e_Horizontal, Me)
            Labels(i).Height = fTwipsToPixels(arrlngHeight(i), e_Horizontal, Me)
            Labels(i).Font = New Font("Arial", 9, FontStyle.Regular)
        Next

        cboDateType.SelectedIndex = 0
        cboLanguage.SelectedIndex = 0

        ' Index 0 exists only if the printer combo has at least one item, otherwise setting it
        ' raises an error.
        cboPrinterName.SelectedIndex = 0

        cboSecureStyle.SelectedIndex = 0
        txtSecureChar.Text = "*"

        ' CurrLabel is set before ShowFont, which is called with the date label as the current
        ' field.
        CurrLabel = Labels(0)
        ShowFont()

        txtBankName.Text = ""
        txtBankCode.Text = ""
        txtAccNo.Text = ""
        txtChequeNo.Text = ""
        txtBranch.Text = ""
        chkPrintMemo.Checked = False

        ChequeOrientation = PageOrientation.Landscape
        ChequeTop = 0
        ChequeLeft = 0
        ' 11664 by 5760 twips equals 8.1 by 4 inches.
        ChequeWidth = 11664
        ChequeHeight = 5760

        ImagePath = ""
        ImagePathTemp = ""
        picCheque.Image = Nothing

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' True enters edit mode: the editing surface, tabs and Save button are enabled, and bank
    ''' switching and deletion are locked. False reverses each of these.
    ''' </summary>
    Private Sub EnabledEdit(ByVal bEdit As Boolean)
        ' The first tab is selected before the tab control may be disabled, so browse mode always
        ' rests on that tab.
        TabControl1.SelectTab("TabPage1")

        cboBanks.Enabled = Not bEdit
        btnDelete.Enabled = Not bEdit
        picCheque.Enabled = bEdit
        TabControl1.Enabled = bEdit
        btnSave.Enabled = bEdit
    End Sub

    ''' <summary>
    ''' Shows either the single date label (index 0), a two-digit-year split date with labels 9 and
    ''' 10 hidden (index 1), or all eight split digits (index 2). CurrLabel is set to the first
    ''' visible date label, and its Tag records that label's index. Any other combo index leaves
    ''' visibility unchanged.
    ''' </summary>
    Private Sub CheckDate()
        Dim i As Integer

        Select Case cboDateType.SelectedIndex
            Case 0
                Labels(0).Visible = True
                CurrLabel = Labels(0)
                For i = 5 To 12
                    Labels(i).Visible = False
                Next
                CurrLabel.Tag = 0
            Case 1
                CurrLabel = Labels(5)
                Labels(0).Visible = False
                Labels(5).Visible = True
                Labels(6).Visible = True
                Labels(7).Visible = True
                Labels(8).Visible = True
                Labels(9).Visible = False
                Labels(10).Visible = False
                Labels(11).Visible = True
                Labels(12).Visible = True
                CurrLabel.Tag = 5
            Case 2
                CurrLabel = Labels(5)
                Labels(0).Visible = False
                For i = 5 To 12
                    Labels(i).Visible = True
                Next
                CurrLabel.Tag = 5
        End Select
        OffPicHandle()
    End Sub
    
End Class
