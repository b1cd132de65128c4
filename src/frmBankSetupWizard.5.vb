' Copies an existing bank's cheque setup from frmBankSetup into the wizard's controls, switches
' the display between centimetres and inches, shows the label set for the chosen date style, and
' inserts the layout as a new BankDetails row. TransportData fills the form-level fields BankID,
' ChequeHeight, ChequeWidth, ChequeTop, ChequeLeft and ImagePath. ChangeMeasurement converts those
' fields back into display units, and AddNewBank writes them out. Cheque size and position are
' kept in twips, using mGraphic.MScale twips per unit. Label positions stay in form pixels until
' AddNewBank converts them to twips. By the insert's column order, Labels(0) is the whole date,
' Labels(5) to Labels(12) are the split date digits and Labels(13) is the memo.
Partial Public Class frmBankSetupWizard
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Several steps depend on the step before them. CheckPrintMemo runs after the memo box is set,
    ''' and CheckDate after the date type is set. AdjustChequeSize runs after the twip sizes are
    ''' computed, and SetChequeLocation after orientation, top, left and paper size are all in
    ''' place.
    ''' </summary>
    Private Sub TransportData(ByVal bID As Long)
        BankID = bID
        txtBankName.Text = frmBankSetup.txtBankName.Text
        txtBankCode.Text = frmBankSetup.txtBankCode.Text
        txtAccNo.Text = frmBankSetup.txtAccNo.Text
        txtBranch.Text = frmBankSetup.txtBranch.Text
        txtChequeNo.Text = frmBankSetup.txtChequeNo.Text
        chkPrintMemo.Checked = frmBankSetup.chkPrintMemo.Checked
        CheckPrintMemo()
        txtBankCode.Enabled = False
        cboDateType.Text = frmBankSetup.cboDateType.Text
        CheckDate()
        txtChequeHeight.Value = frmBankSetup.txtChequeHeight.Value
        txtChequeWidth.Value = frmBankSetup.txtChequeWidth.Value
        ' Converts the displayed size to twips. For example, 3.5 inches gives 3.5 × 1440 = 5040,
        ' and 9 cm gives 9 × 567 = 5103. CLng rounds any fraction to a whole twip.
        ChequeHeight = CLng(txtChequeHeight.Value * mGraphic.MScale)
        ChequeWidth = CLng(txtChequeWidth.Value * mGraphic.MScale)
        AdjustChequeSize()
        Dim i As Integer
        ' Copies position, size and font for all fifteen labels, including Labels(14), which
        ' AddNewBank does not save. Visibility is not copied, so the earlier CheckDate call is
        ' what decides it.
        For i = 0 To 14
            Labels(i).Top = frmBankSetup.Labels(i).Top
            Labels(i).Left = frmBankSetup.Labels(i).Left
            Labels(i).Height = frmBankSetup.Labels(i).Height
            Labels(i).Width = frmBankSetup.Labels(i).Width
            Labels(i).Font = frmBankSetup.Labels(i).Font
        Next
        chkShowChequeImage.Checked = frmBankSetup.chkShowChequeImage.Checked
        ImagePath = frmBankSetup.ImagePath
        ' ImagePathTemp starts equal to ImagePath before CheckImage runs.
        ImagePathTemp = ImagePath
        CheckImage()
        ChequeOrientation = frmBankSetup.ChequeOrientation
        ChequeTop = frmBankSetup.ChequeTop
        ChequeLeft = frmBankSetup.ChequeLeft
        cbo4PaperSize.Text = frmBankSetup.PaperSize
        SetChequeLocation()
        cboLanguage.Text = frmBankSetup.cboLanguage.Text
        cboPrinterName.Text = frmBankSetup.cboPrinterName.Text
        cbo1PaperSource.Text = frmBankSetup.cboPaperSource.Text
        cboSecureStyle.Text = frmBankSetup.cboSecureStyle.Text
        txtSecureChar.Text = frmBankSetup.txtSecureChar.Text
        radio2SelectManual.Checked = True
    End Sub

    ''' <summary>
    ''' Sets the shared unit on frmMain and the scale, at 567 twips per centimetre or 1440 per inch.
    ''' It then recomputes the four numeric boxes from the twip fields, which themselves stay
    ''' unchanged. For example, a ChequeWidth of 5040 shows as 3.5 inches, or as 5040 / 567 ≈ 8.89
    ''' cm.
    ''' </summary>
    Private Sub ChangeMeasurement()
        Cursor.Current = Cursors.WaitCursor
        RefreshInProgress = True
        If radioCM.Checked Then
            frmMain.chequeMeasurement = eMeasure.Centimeter
            mGraphic.MScale = 567&
            lblMeasure1.Text = "CM"
            lblMeasure2.Text = "CM"
            lblMeasure3.Text = "CM"
        Else
            frmMain.chequeMeasurement = eMeasure.Inch
            mGraphic.MScale = 1440&
            lblMeasure1.Text = "Inches"
            lblMeasure2.Text = "Inches"
            lblMeasure3.Text = "Inches"
        End If
        ' The rulers and the cheque preview are only invalidated here, so they repaint later,
        ' drawn at the new scale.
        picHRuler.Invalidate()
        picVRuler.Invalidate()
        picCheque.Invalidate()
        ' These values are divided by the scale just set above, so this must come after the If
        ' block. Moving it earlier would convert using the old unit.
        txtChequeHeight.Value = CDec(ChequeHeight / mGraphic.MScale)
        txtChequeWidth.Value = CDec(ChequeWidth / mGraphic.MScale)
        txtTop.Value = CDec(ChequeTop / mGraphic.MScale)
        txtLeft.Value = CDec(ChequeLeft / mGraphic.MScale)
        RefreshInProgress = False
        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Index 0 shows only the whole-date label. Index 1 shows the day digits, the month digits and
    ''' the last two year digits (Labels 5, 6, 7, 8, 11 and 12), and hides Labels(9) and Labels(10).
    ''' Index 2 shows all eight digit labels. When no style is selected (-1), no case matches, so
    ''' visibility, CurrLabel and its Tag stay as they were, but OffPicHandle is still called.
    ''' </summary>
    Private Sub CheckDate()
        Select Case cboDateType.SelectedIndex
            Case Is = 0
                Labels(0).Visible = True
                CurrLabel = Labels(0)
                Dim i As Integer
                For i = 5 To 12
                    Labels(i).Visible = False
                Next
                ' The Tag holds the array index of the label made current, 0 here and 5 in the
                ' other two cases.
                CurrLabel.Tag = 0
            Case Is = 1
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
            Case Is = 2
                CurrLabel = Labels(5)
                Labels(0).Visible = False
                Dim i As Integer
                For i = 5 To 12
                    Labels(i).Visible = True
                Next
                CurrLabel.Tag = 5
        End Select
        OffPicHandle()
    End Sub

    ''' <summary>
    ''' Returns True only after the commit succeeds. Errors raised by CheckSaveImage, or while the
    ''' statement is built, go straight to ErrorLine, where no rollback is attempted. CheckSaveImage
    ''' runs before ImagePath is read into the statement.
    ''' </summary>
    Private Function AddNewBank() As Boolean
        On Error GoTo ErrorLine
        CheckSaveImage()
        Dim qCommand As String
        ' Text fields are placed inside double-quoted literals with each quote doubled. For
        ' example, a"b is stored as "a""b". BankAdd and Notes are always saved as empty strings.
        ' Label positions go from pixels to twips, with e_Horizontal for Left and Width and
        ' e_Vertical for Top. Font sizes go through Str, so 8.25 is written with a point whatever
        ' the culture. All SDate fields use the font of Labels(5). Labels(14) is not saved.
        ' DateType and SecureStyle get SelectedIndex, which is -1 when nothing is selected.
        qCommand = "INSERT INTO BankDetails (BankName, BankCode, AccNo, Branch, BankAdd, ChequeRunNo, Notes, " & _
        "AmountLanguage, ChequeImgPath, PrinterName, Orientation, ChequeWidth, ChequeHeight, ChequeTop, ChequeLeft, " & _
        "DateType, DateLeft, DateTop, DateWidth, DateFont, DateFontSize, DateFontStyle, RecipientLeft, RecipientTop, " & _
        "RecipientWidth, RecipientFont, RecipientFontSize, RecipientFontStyle, AmountLeft, AmountTop, AmountWidth, " & _
        "AmountFont, AmountFontsize, AmountFontStyle, Word1Left, Word1Top, Word1Width, Word1Font, Word1FontSize, " & _
        "Word1FontStyle, Word2Left, Word2Top, Word2Width, Word2Font, Word2FontSize, Word2FontStyle, SDateD1Left, " & _
        "SDateD1Top, SDateD1Width, SDateD2Left, SDateD2Top, SDateD2Width, SDateM1Left, SDateM1Top, SDateM1Width, " & _
        "SDateM2Left, SDateM2Top, SDateM2Width, SDateY1Left, SDateY1Top, SDateY1Width, SDateY2Left, SDateY2Top, " & _
        "SDateY2Width, SDateY3Left, SDateY3Top, SDateY3Width, SDateY4Left, SDateY4Top, SDateY4Width, SDateFont, SDateFontSize, " & _
        "SDateFontStyle, PrintMemo, MemoLeft, MemoTop, MemoWidth, MemoFont, MemoFOntSize, MemoFontStyle, " & _
        "SecureStyle, SecureChar, PrinterPaperSource, PrinterPaperSize) VALUES (""" & Replace(txtBankName.Text, """", """""") & """, """ & Replace(txtBankCode.Text, """", """""") & """, """ & Replace(txtAccNo.Text, """", """""") & """, """ & Replace(txtBranch.Text, """", """""") & """, """", """ & Replace(txtChequeNo.Text, """", """""") & """, """", """ & Replace(cboLanguage.Text, """", """""") & """, """ & Replace(ImagePath, """", """""") & """, """ & Replace(cboPrinterName.Text, """", """""") & """, " & ChequeOrientation & ", " & ChequeWidth & ", " & ChequeHeight & ", " & _
        ChequeTop & ", " & ChequeLeft & ", " & cboDateType.SelectedIndex & ", " & _
        mGraphic.fPixelsToTwips(Labels(0).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(0).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(0).Width, e_Horizontal, Me) & _
        ", """ & Labels(0).Font.Name & """, " & Str(Labels(0).Font.Size) & ", " & Labels(0).Font.Style & ", " & mGraphic.fPixelsToTwips(Labels(1).Left, e_Horizontal, Me) & _
        ", " & mGraphic.fPixelsToTwips(Labels(1).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(1).Width, e_Horizontal, Me) & ", """ & Labels(1).Font.Name & _
        """, " & Str(Labels(1).Font.Size) & ", " & Labels(1).Font.Style & ", " & mGraphic.fPixelsToTwips(Labels(2).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(2).Top, e_Vertical, Me) & _
        ", " & mGraphic.fPixelsToTwips(Labels(2).Width, e_Horizontal, Me) & ", """ & Labels(2).Font.Name & """, " & Str(Labels(2).Font.Size) & ", " & Labels(2).Font.Style & ", " & _
        mGraphic.fPixelsToTwips(Labels(3).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(3).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(3).Width, e_Horizontal, Me) & _
        ", """ & Labels(3).Font.Name & """, " & Str(Labels(3).Font.Size) & ", " & Labels(3).Font.Style & ", " & mGraphic.fPixelsToTwips(Labels(4).Left, e_Horizontal, Me) & ", " & _
        mGraphic.fPixelsToTwips(Labels(4).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(4).Width, e_Horizontal, Me) & ", """ & Labels(4).Font.Name & """, " & Str(Labels(4).Font.Size) & _
        ", " & Labels(4).Font.Style & ", " & mGraphic.fPixelsToTwips(Labels(5).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(5).Top, e_Vertical, Me) & ", " & _
        mGraphic.fPixelsToTwips(Labels(5).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(6).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(6).Top, e_Vertical, Me) & ", " & _
        mGraphic.fPixelsToTwips(Labels(6).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(7).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(7).Top, e_Vertical, Me) & ", " & _
        mGraphic.fPixelsToTwips(Labels(7).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(8).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(8).Top, e_Vertical, Me) & ", " & _
        mGraphic.fPixelsToTwips(Labels(8).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(9).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(9).Top, e_Vertical, Me) & ", " & _
        mGraphic.fPixelsToTwips(Labels(9).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(10).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(10).Top, e_Vertical, Me) & ", " & _
        mGraphic.fPixelsToTwips(Labels(10).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(11).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(11).Top, e_Vertical, Me) & ", " & _
        mGraphic.fPixelsToTwips(Labels(11).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(12).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(12).Top, e_Vertical, Me) & ", " & _
        mGraphic.fPixelsToTwips(Labels(12).Width, e_Horizontal, Me) & ", """ & Labels(5).Font.Name & """, " & Str(Labels(5).Font.Size) & ", " & Labels(5).Font.Style & ", " & _
        CStr(chkPrintMemo.Checked) & ", " & mGraphic.fPixelsToTwips(Labels(13).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(13).Top, e_Vertical, Me) & ", " & _
        mGraphic.fPixelsToTwips(Labels(13).Width, e_Horizontal, Me) & ", """ & Labels(13).Font.Name & """, " & Str(Labels(13).Font.Size) & ", " & Labels(13).Font.Style & ", " & _
        cboSecureStyle.SelectedIndex & ", """ & Replace(txtSecureChar.Text, """", """""") & """, """ & Replace(cbo1PaperSource.Text, """", """""") & """, """ & Replace(cbo4PaperSize.Text, """", """""") & """)"

        ' The single statement runs inside a transaction on the shared General.ChequeDB
        ' connection; a failed insert rolls it back, shows the error and returns False.
        General.ChequeDB.BeginTrans()
        ' The handler switches to RollbackLine only after BeginTrans succeeds, so RollbackTrans is
        ' reached only when a transaction has been opened.
        On Error GoTo RollbackLine
        ' The built text is executed as it stands. The PrintMemo value is CStr of a Boolean, so it
        ' is written as True or False.
        General.ChequeDB.Execute(qCommand)
        General.ChequeDB.CommitTrans()
        qCommand = Nothing
        Return True
' Both a failed Execute and a failed CommitTrans land here. After the rollback, control falls
' through into ErrorLine, so the message still shows the error that was raised.
RollbackLine:
        General.ChequeDB.RollbackTrans()
ErrorLine:
        ' After the message, the function ends without a Return, so the caller receives the
        ' Boolean default, False.
        MsgBox("Error #: " & Err.Number.ToString & vbNewLine & "Error Desc: " & Err.Description & vbNewLine & "Add Bank", MsgBoxStyle.Exclamation)
    End Function


End Class
