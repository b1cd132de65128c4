Option Strict Off
Option Explicit On
Partial Public Class frmBankSetup
	Inherits System.Windows.Forms.Form
	'Bank Setup form
	'Create labels to add date and amount
    'label controls
    'Textrelated
    'Form controls TEXT PROPERTY ARE ADDED DURING RUNTIME

    '#####################Public--Image Related#Start--------------------
    '#####################Image Related#End--------------------

#Region "Windows Form Designer generated code "
#End Region

    Private Sub ShowFont()
        'This subroutine display the font name, font size and font
        'style of the current selected object (label control).
        txtFontName.Text = CurrLabel.Font.Name
        ' The Single size becomes text through implicit conversion, which Option Strict Off
        ' allows.
        txtFontSize.Text = CurrLabel.Font.Size
        ' Each case matches the whole flag combination exactly, not one bit. Regular, the four
        ' single flags and all eleven mixes are listed, so every one of the sixteen combinations
        ' sets a text.
        Select Case CurrLabel.Font.Style
            Case FontStyle.Bold
                txtFontStyle.Text = "Bold"
            Case FontStyle.Italic
                txtFontStyle.Text = "Italic"
            Case FontStyle.Regular
                txtFontStyle.Text = "Regular"
            Case FontStyle.Strikeout
                txtFontStyle.Text = "Strikeout"
            Case FontStyle.Underline
                txtFontStyle.Text = "Underline"
            Case FontStyle.Bold Or FontStyle.Italic
                txtFontStyle.Text = "Bold Italic"
            Case FontStyle.Bold Or FontStyle.Underline
                txtFontStyle.Text = "Bold Underline"
            Case FontStyle.Italic Or FontStyle.Underline
                txtFontStyle.Text = "Italic Underline"
            Case FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline
                txtFontStyle.Text = "Bold Italic Underline"
            Case FontStyle.Bold Or FontStyle.Strikeout
                txtFontStyle.Text = "Bold Strikeout"
            Case FontStyle.Italic Or FontStyle.Strikeout
                txtFontStyle.Text = "Italic Strikeout"
            Case FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout
                txtFontStyle.Text = "Bold Italic Strikeout"
            Case FontStyle.Underline Or FontStyle.Strikeout
                txtFontStyle.Text = "Strikeout Underline"
            Case FontStyle.Bold Or FontStyle.Underline Or FontStyle.Strikeout
                txtFontStyle.Text = "Bold Strikeout Underline"
            Case FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout
                txtFontStyle.Text = "Italic Strikeout Underline"
            Case FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout
                txtFontStyle.Text = "Bold Italic Strikeout Underline"
        End Select

    End Sub
    ''' <summary>
    ''' All three arguments are in pixels. They are shown as twips divided by MScale.
    ''' </summary>
    Private Sub ShowCoordinate(ByVal lLeft As Long, ByVal lTop As Long, ByVal lWidth As Long)
        ' This subroutine display the coordinate of a control.
        ' lLeft - left coordinate?Pixels
        ' lTop - top coordinate?Pixels
        ' lWidth - width -Pixels
        ' mGraphic a module is provided to convert the appropriate values to twips
        textFieldClick = False

        With Me
            ' The second argument is e_Horizontal for horizontal values and e_Vertical for vertical
            ' ones. Each result is rounded to two decimals and set as the box's Value, no lower
            ' than its Minimum 0.
            txtFieldLeft.Value = Math.Max(0D, CDec(Format(mGraphic.fPixelsToTwips(lLeft, e_Horizontal, Me) / mGraphic.MScale, "0.00")))
            txtFieldTop.Value = Math.Max(0D, CDec(Format(mGraphic.fPixelsToTwips(lTop, e_Vertical, Me) / mGraphic.MScale, "0.00")))
            txtFieldWidth.Value = Math.Max(0D, CDec(Format(mGraphic.fPixelsToTwips(lWidth, e_Horizontal, Me) / mGraphic.MScale, "0.00")))
        End With
    End Sub

    Public Sub AdjustChequeSize()
        'Picture box
        With picCheque
            ' The preview is two pixels larger than the converted cheque size in each direction.
            .Width = mGraphic.fTwipsToPixels(ChequeWidth, e_Horizontal, Me) + 2
            .Height = mGraphic.fTwipsToPixels(ChequeHeight, e_Vertical, Me) + 2
            .Top = 0
            .Left = 0
        End With
        'Rulers
        picHRuler.Width = picCheque.Width
        ' The rulers take the preview's length so their marks line up with the cheque.
        picVRuler.Height = picCheque.Height
        'Horizontal
        picHRuler.Invalidate()
        ' Invalidate only queues a repaint, so the rulers and cheque are redrawn at their new
        ' sizes on the next paint.
        picVRuler.Invalidate()
        picCheque.Invalidate()
        'Scollbars

        If picCheque.Width > panBack.Width Then
            ' The scroll range is the part of the cheque that does not fit in panBack.
            HScrollBar1.Enabled = True
            ' Value returns to 0 before Maximum changes, so the preview always starts at its top
            ' left corner and Value is never above the new range.
            HScrollBar1.Value = 0
            HScrollBar1.Maximum = picCheque.Width - panBack.Width
            ' A page step is a quarter of the range. For example, a 1200 pixel cheque in an 800
            ' pixel panel gives Maximum 400 and LargeChange 100.
            HScrollBar1.LargeChange = CInt(HScrollBar1.Maximum / 4)
        Else
            HScrollBar1.Enabled = False
        End If
        ' The vertical bar follows the same rule against panBack's height.
        If picCheque.Height > panBack.Height Then
            VScrollBar1.Enabled = True
            VScrollBar1.Value = 0
            VScrollBar1.Maximum = picCheque.Height - panBack.Height
            VScrollBar1.LargeChange = CInt(VScrollBar1.Maximum / 4)
        Else
            VScrollBar1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The image is saved before the insert statement is built, and the statement reads ImagePath.
    ''' </summary>
    Private Sub AddNewBank()
        'text N.B. CHEQUE_NO A FIELD in BANKDETAILS table

        'First save the Image in AppData+ImagePath
        CheckSaveImage()
        '#####################Image path Change****


        Dim SQLstring As String
        ' The VALUES must follow the column list one for one, so adding or moving a column means
        ' changing both lists in step. BankAdd and Notes are always written as empty strings.
        ' Positions are converted from pixels to twips, with e_Horizontal for left and width and
        ' e_Vertical for top.
        ' Labels 0 to 4 fill the Date, Recipient, Amount, Word1 and Word2 columns, labels 5 to 12
        ' fill SDateD1 through SDateY4, and label 13 fills Memo. Only the font of label 5 is
        ' stored, as the one SDate font for all eight digits. PrintMemo receives the text of a
        ' Boolean, True or False.
        SQLstring = "INSERT INTO BankDetails (BankName, BankCode, AccNo, Branch, BankAdd, ChequeRunNo, Notes, AmountLanguage, ChequeImgPath, PrinterName, Orientation, ChequeWidth, ChequeHeight, ChequeTop, ChequeLeft, DateType, DateLeft, DateTop, DateWidth, DateFont, DateFontSize, DateFontStyle, RecipientLeft, RecipientTop, RecipientWidth, RecipientFont, RecipientFontSize, RecipientFontStyle, AmountLeft, AmountTop, AmountWidth, AmountFont, AmountFontsize, AmountFontStyle, Word1Left, Word1Top, Word1Width, Word1Font, Word1FontSize, Word1FontStyle, Word2Left, Word2Top, Word2Width, Word2Font, Word2FontSize, Word2FontStyle, SDateD1Left, SDateD1Top, SDateD1Width, SDateD2Left, SDateD2Top, SDateD2Width, SDateM1Left, SDateM1Top, SDateM1Width, SDateM2Left, SDateM2Top, SDateM2Width, SDateY1Left, SDateY1Top, SDateY1Width, SDateY2Left, SDateY2Top, SDateY2Width, SDateY3Left, SDateY3Top, SDateY3Width, SDateY4Left, SDateY4Top, SDateY4Width, SDateFont, SDateFontSize, SDateFontStyle, PrintMemo, MemoLeft, MemoTop, MemoWidth, MemoFont, MemoFOntSize, MemoFontStyle, SecureStyle, SecureChar, PrinterPaperSource, PrinterPaperSize) VALUES (" & """" & SqlText(txtBankName.Text) & """, """ & SqlText(txtBankCode.Text) & """, """ & SqlText(txtAccNo.Text) & """, """ & SqlText(txtBranch.Text) & """, """"" & ", """ & SqlText(txtChequeNo.Text) & """, """", """ & SqlText(cboLanguage.Text) & """, """ & SqlText(ImagePath) & """, """ & SqlText(cboPrinterName.Text) & """, " & ChequeOrientation & ", " & ChequeWidth & ", " & ChequeHeight & ", " & ChequeTop & ", " & ChequeLeft & ", " & cboDateType.SelectedIndex & ", " & mGraphic.fPixelsToTwips(Labels(0).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(0).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(0).Width, e_Horizontal, Me) & ", " & """" & Labels(0).Font.Name & """, " & Str(Labels(0).Font.Size) & ", " & Labels(0).Font.Style & ", " & mGraphic.fPixelsToTwips(Labels(1).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(1).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(1).Width, e_Horizontal, Me) & ", " & """" & Labels(1).Font.Name & """, " & Str(Labels(1).Font.Size) & ", " & Labels(1).Font.Style & ", " & mGraphic.fPixelsToTwips(Labels(2).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(2).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(2).Width, e_Horizontal, Me) & ", " & """" & Labels(2).Font.Name & """, " & Str(Labels(2).Font.Size) & ", " & Labels(2).Font.Style & ", " & mGraphic.fPixelsToTwips(Labels(3).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(3).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(3).Width, e_Horizontal, Me) & ", " & """" & Labels(3).Font.Name & """, " & Str(Labels(3).Font.Size) & ", " & Labels(3).Font.Style & ", " & mGraphic.fPixelsToTwips(Labels(4).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(4).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(4).Width, e_Horizontal, Me) & ", " & """" & Labels(4).Font.Name & """, " & Str(Labels(4).Font.Size) & ", " & Labels(4).Font.Style & ", " & mGraphic.fPixelsToTwips(Labels(5).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(5).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(5).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(6).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(6).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(6).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(7).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(7).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(7).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(8).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(8).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(8).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(9).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(9).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(9).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(10).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(10).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(10).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(11).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(11).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(11).Width, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(12).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(12).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(12).Width, e_Horizontal, Me) & ", " & """" & Labels(5).Font.Name & """, " & Str(Labels(5).Font.Size) & ", " & Labels(5).Font.Style & ", " & chkPrintMemo.Checked & ", " & mGraphic.fPixelsToTwips(Labels(13).Left, e_Horizontal, Me) & ", " & mGraphic.fPixelsToTwips(Labels(13).Top, e_Vertical, Me) & ", " & mGraphic.fPixelsToTwips(Labels(13).Width, e_Horizontal, Me) & ", " & """" & Labels(13).Font.Name & """, " & Str(Labels(13).Font.Size) & ", " & Labels(13).Font.Style & ", " & cboSecureStyle.SelectedIndex & ", " & """" & SqlText(txtSecureChar.Text) & """, " & """" & SqlText(cboPaperSource.Text) & """, " & """" & SqlText(PaperSize) & """)"

        With General.ChequeDB
            ' The single insert runs inside a transaction. If Execute raises an error, CommitTrans
            ' is not reached: the transaction is rolled back and the error goes on to the caller.
            .BeginTrans()
            Try
                .Execute(SQLstring)
            Catch
                .RollbackTrans()
                Throw
            End Try
            .CommitTrans()
        End With

        SQLstring = Nothing
    End Sub

End Class
