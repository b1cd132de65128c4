' Builds an on-screen preview of one cheque for the bank chosen in frmMain, then prints it. Load
' reads that bank's BankDetails row, sizes picCheque and creates fifteen labels, placing and
' styling each from the row and filling them from frmMain's fields. ShowCase runs ShowRecipient
' and ShowWord, which split the payee and the amount in words across two labels each by measuring
' growing text in lblTemp. ChequeReady holds them off until Load has built the labels. Printing
' sets PrintCheque's printer and paper, and PrintPage moves the labels into printer units for
' mChequePrint.PrintCheque, then puts them back before frmMain.FinalizeCheque runs.
Imports System.Drawing.Printing
Imports System.Drawing.Font
Imports Microsoft.VisualBasic.Strings
Imports System.Collections.ObjectModel
Imports ADODB

Public Class frmPrintPreview

#Region "Variables Declaration"
    ''' <summary>
    ''' Fifteen labels laid over picCheque: 0 date, 1 payee, 2 amount, 3 and 4 the two lines of
    ''' amount in words, 5 to 12 the single date digits, 13 memo, 14 the payee's second line. Every
    ''' method here addresses them by these indices, and the whole array goes to the print routines.
    ''' </summary>
    Public Labels(14) As Label
    ''' <summary>
    ''' The cheque's offset on the page, converted once at load and added to each label position
    ''' only while a page is drawn.
    ''' </summary>
    Dim ChequeTop, ChequeLeft As Long
    Dim ChequeOrientation As Long
    Dim DateType As Long
    ''' <summary>
    ''' The stored cheque width and height, kept unconverted so that cmdPrint_Click can build a
    ''' custom paper size from them.
    ''' </summary>
    Dim pvChequeHeight, pvChequeWidth As Long
    ''' <summary>
    ''' The path of each language file, at the same index as its title in cboLanguage, so the
    ''' selected index picks the file that ShowWord passes to StrConvert.
    ''' </summary>
    Private LanguagePath() As String
    Private SecureChar As String
    Private PaperSize As String
    Private Word1Length As Integer
    ''' <summary>
    ''' The stored width of the second word line. It is kept apart because ShowWord may widen
    ''' Labels(4), and cmdPrint_Click measures against this original width.
    ''' </summary>
    Private Word2Length As Integer
    ''' <summary>
    ''' Values 4, 5 and 6 make ShowRecipient and ShowWord pad the last filled line with SecureChar.
    ''' </summary>
    Private SecureStyle As Integer
    ''' <summary>
    ''' Stays False until Load has placed and filled the labels. Load itself fires the radio,
    ''' language and checkbox events while setting controls, and this flag keeps those handlers from
    ''' touching the labels too early.
    ''' </summary>
    Private ChequeReady As Boolean
#End Region

#Region "Form Event Handles"
    ''' <summary>
    ''' The form disposes itself on closing, so each preview needs a new instance.
    ''' </summary>
    Private Sub frmPrintPreview_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmPrintPreview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any error jumps to L0, which only shows the number and description; the form stays as
        ' far as it was built.
        On Error GoTo L0
        'Popolo Languange Cboboxes
        'Declare variables
        Dim i As Integer
        Dim RS As Recordset
        Dim FontName As String, FontSize As Long, FontFormat As FontStyle, Tmp() As String

        Cursor.Current = Cursors.WaitCursor
        ChequeReady = False
        Dim LanguageFiles As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(Application.StartupPath & "\clang")
        ' ReDim to Count gives one slot more than there are files. The loop fills indices from 0
        ' in the same order as the combo items, which keeps the two aligned.
        ReDim LanguagePath(LanguageFiles.Count)
        For i = 0 To LanguageFiles.Count - 1
            cboLanguage.Items.Add(ReadLanguageTitle(LanguageFiles.Item(i)))
            LanguagePath(i) = LanguageFiles.Item(i)
        Next
        ' "[Default]" is the first entry, and installed printers follow in their listed order.
        cboPrinterName.Items.Add("[Default]")
        For i = 0 To PrinterSettings.InstalledPrinters.Count - 1
            cboPrinterName.Items.Add(PrinterSettings.InstalledPrinters.Item(i))
        Next

        ' WordCase holds the caption of the chosen radio button. Checking a radio here fires
        ' ShowCase, which returns at once because ChequeReady is still False.
        If frmMain.WordCase = radioUpper.Text Then radioUpper.Checked = True Else radioProper.Checked = True
        chkPayeeNameCase.Checked = frmMain.PayeeCase

        RS = New Recordset
        With RS
            If .State = ObjectStateEnum.adStateOpen Then .Close()
            ' The bank code goes into a quoted literal with its quote marks doubled, so a code A"B
            ' is sent as "A""B".
            RS.Open("SELECT * FROM BankDetails WHERE BankCode = """ & Replace(frmMain.BankCode, """", """""") & """", _
                ChequeDB, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            ' If no BankDetails row matches, the form closes before any label is built. The close
            ' waits for the dialog's loop: closing inside Load disposes the form under ShowDialog.
            If .EOF Then
                MsgBox("Error retrieving Bank's cheque data. Try again.", MsgBoxStyle.Exclamation, "Error")
                .Close()
                Cursor.Current = Cursors.Default
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                Exit Sub
            End If
            ' picCheque is sized, and its scrollbars set, before any label is placed, since label
            ' positions are relative to the picture.
            Call AdjustChequeSize(.Fields("ChequeWidth").Value, .Fields("ChequeHeight").Value)
            pvChequeWidth = (.Fields("ChequeWidth").Value)
            pvChequeHeight = (.Fields("ChequeHeight").Value)
            ChequeOrientation = .Fields("Orientation").Value

            'display label's text
            cboLanguage.Text = .Fields("AmountLanguage").Value
            ' A stored language that no file in clang has gets the first one listed, as a new bank
            ' does, so that the words can be written.
            If cboLanguage.SelectedIndex = -1 Then cboLanguage.SelectedIndex = 0
            ' When the returned name matches an entry, setting Text selects it, and the printer
            ' handler fills cboPaperSource with that printer's sources. This has to happen before
            ' the stored paper source is set on the next line.
            cboPrinterName.Text = CheckPrinter(.Fields("PrinterName").Value)
            cboPaperSource.Text = .Fields("PrinterPaperSource").Value
            ' Read only in cmdPrint_Click, where "A4" and "Cheque Size" are handled and any other
            ' value leaves the printer's own paper size.
            PaperSize = .Fields("PrinterPaperSize").Value
            'location, size & font for empty labels [containing text only to determine the font parameter]
            Tmp = Split("- Date -*- Recipient -*- Amount -*- Amount in Word #1 -*- Amount in Word #2 -*D1*D2*M1*M2*Y1*Y2*Y3*Y4*Memo*- Recipient 2 - ", "*")
            For i = 0 To 14
                Labels(i) = New Label
                With Labels(i)
                    .Left = 0
                    .Top = 0
                    .Name = "Label" & CStr(i)
                    .Text = Tmp(i)
                    .BackColor = Color.Transparent
                End With
                ' As children of picCheque, the labels take Left and Top relative to the cheque
                ' picture and scroll with it.
                picCheque.Controls.Add(Labels(i))
            Next i

Labels_0_Setting: 'Date
            With Labels(0)
                ' The second argument is e_Horizontal for horizontal values and e_Vertical for
                ' vertical ones throughout this form.
                .Left = fTwipsToPixels(RS.Fields("DateLeft").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("DateTop").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("DateWidth").Value, e_Horizontal, Me)
                FontName = CStr(RS.Fields("DateFont").Value)
                FontSize = CLng(RS.Fields("DateFontSize").Value)
                FontFormat = CInt(RS.Fields("DateFontStyle").Value)
                ' The style is read as an integer of FontStyle flags, so a stored 3 gives bold
                ' plus italic.
                .Font = New Drawing.Font(FontName, FontSize, FontFormat)
            End With

Labels_1_Setting: 'Recipient Name
            With Labels(1)
                .Left = fTwipsToPixels(RS.Fields("RecipientLeft").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("RecipientTop").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("RecipientWidth").Value, e_Horizontal, Me)
                FontName = CStr(RS.Fields("RecipientFont").Value)
                FontSize = CLng(RS.Fields("RecipientFontSize").Value)
                FontFormat = CInt(RS.Fields("RecipientFontStyle").Value)
                .Font = New Drawing.Font(FontName, FontSize, FontFormat)
            End With

Labels_14_Setting: 'second payee
            With Labels(14)
                .Left = Labels(1).Left
                ' The second payee line sits one label height above the payee line and shares its
                ' width and font. ShowRecipient moves the name's leading words there when it is
                ' too long.
                .Top = Labels(1).Top - Labels(1).Height
                .Width = Labels(1).Width
                .Font = Labels(1).Font
            End With

Labels_2_Setting: 'Amount
            With Labels(2)
                .Left = fTwipsToPixels(RS.Fields("AmountLeft").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("AmountTop").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("AmountWidth").Value, e_Horizontal, Me)
                FontName = CStr(RS.Fields("AmountFont").Value)
                FontSize = CLng(RS.Fields("AmountFontsize").Value)
                FontFormat = CInt(RS.Fields("AmountFontStyle").Value)
                .Font = New Drawing.Font(FontName, FontSize, FontFormat)
            End With

Labels_3_Setting: 'AmountWord1
            With Labels(3)
                .Left = fTwipsToPixels(RS.Fields("Word1Left").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("Word1Top").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("Word1Width").Value, e_Horizontal, Me)
                FontName = CStr(RS.Fields("Word1Font").Value)
                FontSize = CLng(RS.Fields("Word1FontSize").Value)
                FontFormat = CInt(RS.Fields("Word1FontStyle").Value)
                .Font = New Drawing.Font(FontName, FontSize, FontFormat)
            End With

Labels_4_Setting: 'AmountWord2
            With Labels(4)
                .Left = fTwipsToPixels(RS.Fields("Word2Left").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("Word2Top").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("Word2Width").Value, e_Horizontal, Me)
                FontName = CStr(RS.Fields("Word2Font").Value)
                FontSize = CLng(RS.Fields("Word2FontSize").Value)
                FontFormat = CInt(RS.Fields("Word2FontStyle").Value)
                .Font = New Drawing.Font(FontName, FontSize, FontFormat)
            End With

Labels_5_Setting: 'DateD1
            With Labels(5)
                .Left = fTwipsToPixels(RS.Fields("SDateD1Left").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("SDateD1Top").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("SDateD1Width").Value, e_Horizontal, Me)
            End With

Labels_6_Setting: 'DateD2
            With Labels(6)
                .Left = fTwipsToPixels(RS.Fields("SDateD2Left").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("SDateD2Top").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("SDateD2Width").Value, e_Horizontal, Me)
            End With

Labels_7_Setting: 'DateM1
            With Labels(7)
                .Left = fTwipsToPixels(RS.Fields("SDateM1Left").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("SDateM1Top").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("SDateM1Width").Value, e_Horizontal, Me)
            End With

Labels_8_Setting: 'DateM2
            With Labels(8)
                .Left = fTwipsToPixels(RS.Fields("SDateM2Left").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("SDateM2Top").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("SDateM2Width").Value, e_Horizontal, Me)
            End With

Labels_9_Setting: 'DateY1
            With Labels(9)
                .Left = fTwipsToPixels(RS.Fields("SDateY1Left").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("SDateY1Top").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("SDateY1Width").Value, e_Horizontal, Me)
            End With

Labels_10_Setting: 'DateY2
            With Labels(10)
                .Left = fTwipsToPixels(RS.Fields("SDateY2Left").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("SDateY2Top").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("SDateY2Width").Value, e_Horizontal, Me)
            End With

Labels_11_Setting: 'DateY3
            With Labels(11)
                .Left = fTwipsToPixels(RS.Fields("SDateY3Left").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("SDateY3Top").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("SDateY3Width").Value, e_Horizontal, Me)
            End With

Labels_12_Setting: 'DateY4
            With Labels(12)
                .Left = fTwipsToPixels(RS.Fields("SDateY4Left").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("SDateY4Top").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("SDateY4Width").Value, e_Horizontal, Me)
            End With

            'Date security style
            FontName = CStr(RS.Fields("SDateFont").Value)
            FontSize = CLng(RS.Fields("SDateFontSize").Value)
            FontFormat = CInt(RS.Fields("SDateFontStyle").Value)
            ' All eight date-digit labels share one font, taken from the SDate fields.
            For i = 5 To 12
                Labels(i).Font = New Drawing.Font(FontName, FontSize, FontFormat)
            Next

Labels_13_Setting: 'Memo
            With Labels(13)
                .Left = fTwipsToPixels(RS.Fields("MemoLeft").Value, e_Horizontal, Me)
                .Top = fTwipsToPixels(RS.Fields("MemoTop").Value, e_Vertical, Me)
                .Width = fTwipsToPixels(RS.Fields("MemoWidth").Value, e_Horizontal, Me)
                FontName = CStr(RS.Fields("MemoFont").Value)
                FontSize = CLng(RS.Fields("MemoFontSize").Value)
                FontFormat = CInt(RS.Fields("MemoFontStyle").Value)
                .Font = New Drawing.Font(FontName, FontSize, FontFormat)
                ' The memo label is shown only when the row's PrintMemo flag is set.
                .Visible = RS.Fields("PrintMemo").Value
            End With

            SecureStyle = CInt(RS.Fields("SecureStyle").Value)   'secure style
            SecureChar = CStr(RS.Fields("SecureChar").Value)

            ' The stretched image fills picCheque at the size AdjustChequeSize gave it.
            picCheque.Image = GetImage(RS.Fields("ChequeImgPath").Value)
            picCheque.SizeMode = PictureBoxSizeMode.StretchImage

            Word1Length = fTwipsToPixels(RS.Fields("Word1Width").Value, e_Horizontal, Me)
            Word2Length = fTwipsToPixels(RS.Fields("Word2Width").Value, e_Horizontal, Me)
            DateType = RS.Fields("DateType").Value
            ' Only one of the two orientation pictures is made visible.
            If ChequeOrientation = PageOrientation.Landscape Then picLandscape.Visible = True Else picPortrait.Visible = True

            If frmMain.chkPrintDate.Checked = True Then
                ' InsertDate gets the row's DateType and frmMain's date and format, and fills the
                ' date labels in the array. With printing off, the full date and every digit label
                ' are hidden.
                InsertDate(RS.Fields("DateType").Value, frmMain.dpDate.Value, frmMain.DateFormat, Labels)
            Else
                Labels(0).Visible = False
                For i = 5 To 12
                    Labels(i).Visible = False
                Next
            End If

Labels_13_Show:
            ' These offsets are not applied to the preview. PrintPage adds them to each label
            ' position before converting it.
            ChequeTop = fTwipsToPixels(RS.Fields("ChequeTop").Value, e_Vertical, Me)
            ChequeLeft = fTwipsToPixels(RS.Fields("ChequeLeft").Value, e_Horizontal, Me)

            .Close()
        End With

        'Validate type of recipient is SEPARATION CHEQUE
        If frmMain.ChequeType = 2 Then
            chkPrintWord.Enabled = False
            chkPrintPayee.Enabled = False
            gbCase.Enabled = False
            cboLanguage.Enabled = False
            For i = 1 To 4
                Labels(i).Visible = False
            Next
            Labels(13).Visible = False
            Labels(14).Visible = False
        Else
            ' Any other type copies amount and memo from frmMain, applies the secure field style,
            ' and restores the last print choices before filling the payee and words.
            Labels(2).Text = frmMain.txtAmount.Text
            Labels(13).Text = frmMain.txtMemo.Text
            Call SetSecureField(SecureStyle, SecureChar, Labels, lblTemp)
            chkPrintWord.Checked = frmMain.PrintAmountWord
            chkPrintPayee.Checked = frmMain.PrintPayee
            Call CheckPayee()
            Call CheckAmountWord()

            Me.Text = "Print Preview: Cheque #" & frmMain.txtChequeNo.Text
            ' Set only after every label has its position and font; ShowCase then fills the payee
            ' and words for the first time, and later option changes refill them.
            ChequeReady = True
            Call ShowCase()
        End If
        Cursor.Current = Cursors.Default
        Exit Sub

L0:     MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Loading Print Preview", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Words are rebuilt only once Load has finished, because Load's own setting of the language
    ''' text also fires this event.
    ''' </summary>
    Private Sub cboLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLanguage.SelectedIndexChanged
        'Re-show word every time change language
        If ChequeReady Then ShowWord()
    End Sub


    Private Sub radioUpper_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioUpper.CheckedChanged
        Call ShowCase()
    End Sub

    Private Sub radioProper_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioProper.CheckedChanged
        Call ShowCase()
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        On Error GoTo L0

        'Validate the second variable amount in word Length
        With Me.lblTemp
            ' lblTemp measures the current second line in its own font. The width is compared with
            ' Word2Length rather than Labels(4).Width because ShowWord may already have widened
            ' the label to fit. Answering No closes the form without printing.
            .Text = Labels(4).Text
            .Font = Labels(4).Font
            If .Width > Word2Length Then
                If MsgBox("The second word in amount is out of range. Continue anyway?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                End If
            End If
        End With

        ' The printer is chosen before the paper source index is used, because cboPaperSource was
        ' filled in that printer's PaperSources order.
        Call SetPrinter(cboPrinterName.Text, PrintCheque)
        PrintCheque.DocumentName = "ezyCheque: " & frmMain.BankCode & " cheque #" & frmMain.txtChequeNo.Text
        If cboPaperSource.SelectedIndex <> -1 Then PrintCheque.DefaultPageSettings.PaperSource = PrintCheque.PrinterSettings.PaperSources(cboPaperSource.SelectedIndex)

        Select Case PaperSize
            Case "A4"
                ' PaperSize takes hundredths of an inch, so 827 by 1169 is A4. A landscape cheque
                ' gets a portrait page; any other orientation gets a landscape one.
                PrintCheque.DefaultPageSettings.PaperSize = New PaperSize("A4", 827, 1169)
                If ChequeOrientation = PageOrientation.Landscape Then PrintCheque.DefaultPageSettings.Landscape = False Else PrintCheque.DefaultPageSettings.Landscape = True
            Case "Cheque Size"
                ' Landscape keeps the cheque width by height. Any other value swaps the sides
                ' and sets landscape.
                If ChequeOrientation = PageOrientation.Landscape Then
                    ' The stored cheque size goes through fTwipsToPrinter for the custom page.
                    PrintCheque.DefaultPageSettings.PaperSize = New PaperSize("Custom size", fTwipsToPrinter(pvChequeWidth), fTwipsToPrinter(pvChequeHeight))
                    PrintCheque.DefaultPageSettings.Landscape = False
                Else
                    PrintCheque.DefaultPageSettings.PaperSize = New PaperSize("Custom size", fTwipsToPrinter(pvChequeHeight), fTwipsToPrinter(pvChequeWidth))
                    PrintCheque.DefaultPageSettings.Landscape = True
                End If
        End Select

        ' The paper source is applied again after the paper size has been set.
        If cboPaperSource.SelectedIndex <> -1 Then PrintCheque.DefaultPageSettings.PaperSource = PrintCheque.PrinterSettings.PaperSources(cboPaperSource.SelectedIndex)
        PrintCheque.Print()

        ' Only type 1 writes the choices back to frmMain, where Load reads them on the next
        ' preview.
        If frmMain.ChequeType = 1 Then
            'non-separation type cheque
            'save current settings
            frmMain.PrintAmountWord = chkPrintWord.Checked
            frmMain.PrintPayee = chkPrintPayee.Checked
            If radioUpper.Checked Then frmMain.WordCase = radioUpper.Text Else frmMain.WordCase = radioProper.Text
            frmMain.PayeeCase = chkPayeeNameCase.Checked
        End If

        ' Runs after the print call for both cheque types. If printing raises an error, control
        ' goes to L0 and this call is skipped.
        frmMain.FinalizeCheque()
        Exit Sub

L0:     MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Printing Cheque", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub chkPrintPayee_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintPayee.CheckedChanged
        Call CheckPayee()
    End Sub

    Private Sub chkPrintWord_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintWord.CheckedChanged
        Call CheckAmountWord()
    End Sub

#End Region

    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        ' Maps the scroll value onto the overflow held in Maximum. With Maximum 300 and
        ' LargeChange 75, a value of 225 gives Top -300, which shifts the picture by the full
        ' overflow.
        picCheque.Top = CInt(-(VScrollBar1.Value / (VScrollBar1.Maximum - VScrollBar1.LargeChange) * VScrollBar1.Maximum))
    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        picCheque.Left = CInt(-(HScrollBar1.Value / (HScrollBar1.Maximum - HScrollBar1.LargeChange) * HScrollBar1.Maximum))
    End Sub

    Private Sub PrintCheque_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintCheque.PrintPage
        Dim myGraphics As Graphics
        Dim i As Integer
        ' Original pixel positions and payee texts, kept so that the preview can be restored after
        ' the page is drawn.
        Dim SavedTop(14), SavedLeft(14) As Integer
        Dim SavedPayee() As String = {Labels(1).Text, Labels(14).Text}
        myGraphics = e.Graphics

        With myGraphics
            'convert pixels of Labels array into twips of printer
            For i = 0 To 14
                ' Top and Left are overwritten in place with printer units, offset by the cheque's
                ' position on the page, while the page is drawn. They are put back afterwards.
                SavedTop(i) = Labels(i).Top
                SavedLeft(i) = Labels(i).Left
                ' The cheque's page offset is added in pixels first, then the sum is converted
                ' through twips into printer units.
                Labels(i).Top = fTwipsToPrinter(fPixelsToTwips(Labels(i).Top + ChequeTop, e_Vertical, Me))
                Labels(i).Left = fTwipsToPrinter(fPixelsToTwips(Labels(i).Left + ChequeLeft, e_Horizontal, Me))
            Next

            'serial payee
            Labels(1).Text = ConvertPayee(Labels(1).Text, True)
            Labels(14).Text = ConvertPayee(Labels(14).Text, True)
            ' The labels now carry printer positions. The page height passed in comes from
            ' picCheque's height converted the same way.
            Call mChequePrint.PrintCheque(DateType, frmMain.chkPrintDate.Checked, Labels, ChequeOrientation, fTwipsToPrinter(Me.picCheque.Height), myGraphics, PrintCheque)

            ' The preview keeps its pixel positions and its payee text, so that another print
            ' converts them the same way.
            For i = 0 To 14
                Labels(i).Top = SavedTop(i)
                Labels(i).Left = SavedLeft(i)
            Next
            ' Without this restore, a second print would convert the already converted positions
            ' again and print doubled ampersands as typed.
            Labels(1).Text = SavedPayee(0)
            Labels(14).Text = SavedPayee(1)
        End With
    End Sub

#Region "Load Function"
    ''' <summary>
    ''' Sizes picCheque from the stored cheque dimensions and turns on each scrollbar only when the
    ''' picture overflows panBack in that direction.
    ''' </summary>
    Private Sub AdjustChequeSize(ByVal ChequeWidth As Long, ByVal ChequeHeight As Long)
        'Change cheque's picBox size
        picCheque.Width = fTwipsToPixels(ChequeWidth, e_Horizontal, Me)
        picCheque.Height = fTwipsToPixels(ChequeHeight, e_Vertical, Me)

        'Adjust Scrollbar Visibles based on cheque and container size
        If picCheque.Width > panBack.Width Then
            HScrollBar1.Enabled = True
            HScrollBar1.Value = 0
            HScrollBar1.Maximum = picCheque.Width - panBack.Width
            ' LargeChange is a quarter of the overflow; a 900-pixel cheque in a 600-pixel panel
            ' gives Maximum 300 and LargeChange 75.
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
    End Sub

    ''' <summary>
    ''' Fills the payee lines from frmMain's recipient text. The case radios apply only when
    ''' chkPayeeNameCase is checked; otherwise the text is used as typed.
    ''' </summary>
    Private Sub ShowRecipient()
        Dim RecipientEntity As String
        Dim WordIndex As Long
        Dim Tmp() As String

        'Check case of recipient
        If chkPayeeNameCase.Checked Then
            If radioUpper.Checked Then
                RecipientEntity = StrConv(frmMain.cboRecipient.Text, vbUpperCase)
            Else
                RecipientEntity = StrConv(frmMain.cboRecipient.Text, vbProperCase)
            End If
        Else
            RecipientEntity = frmMain.cboRecipient.Text
        End If

        Labels(1).Text = ""
        Labels(14).Text = ""
        lblTemp.Text = RecipientEntity
        lblTemp.Font = Labels(1).Font
        lblTemp.AutoSize = True
        ' The name is split only when its measured width exceeds the payee label; a shorter name
        ' goes whole into Labels(1).
        If lblTemp.Width > Labels(1).Width Then
            Tmp = Split(RecipientEntity, " ")
            lblTemp.Text = ""
            'seperate label into two line
            For WordIndex = 0 To UBound(Tmp)
                lblTemp.Text = lblTemp.Text & " " & Tmp(WordIndex)
                If lblTemp.Width < Labels(14).Width Then
                    Labels(14).Text = Labels(14).Text & " " & Tmp(WordIndex)
                Else
                    Labels(1).Text = Labels(1).Text & " " & Tmp(WordIndex)
                End If
            Next
        Else
            Labels(1).Text = RecipientEntity
        End If
        ' Each ampersand is doubled so that the label displays it instead of treating it as a
        ' mnemonic marker.
        Labels(1).Text = ConvertPayee(Labels(1).Text)
        Labels(14).Text = ConvertPayee(Labels(14).Text)
        ' Padding is added only to the payee line, Labels(1).
        If SecureStyle > 3 And SecureStyle < 7 Then
            Call InsertSecureChar(Labels(1), SecureChar, "L"c, lblTemp, 0)
        End If
    End Sub

    ''' <summary>
    ''' Turns the amount into words in the selected language and case, then splits them across
    ''' Labels(3) and Labels(4).
    ''' </summary>
    Private Sub ShowWord()
        Dim WordIndex As Long
        Dim StrWord As String, Tmp() As String

        'Convert cheque amount into word
        StrWord = StrConvert(frmMain.txtAmount.Text, LanguagePath(cboLanguage.SelectedIndex))
        If radioUpper.Checked Then
            StrWord = StrConv(StrWord, vbUpperCase)
        Else
            StrWord = StrConv(StrWord, vbProperCase)
        End If

        'measure the amount's lenght
        lblTemp.Text = StrWord
        lblTemp.Font = Labels(3).Font
        Labels(3).Text = ""
        Labels(4).Text = ""
        lblTemp.AutoSize = True
        Tmp = Split(lblTemp.Text, " ")
        lblTemp.Text = ""

        'seperate word into two sections + convert both section to new label
        For WordIndex = 0 To UBound(Tmp)
            lblTemp.Text = lblTemp.Text & " " & Tmp(WordIndex)
            If lblTemp.Width < Labels(3).Width Then
                Labels(3).Text = Labels(3).Text & " " & Tmp(WordIndex)
            Else
                Labels(4).Text = Labels(4).Text & " " & Tmp(WordIndex)
            End If
        Next

        ' The padding goes on the last line in use: Labels(4) when the words spilled over,
        ' otherwise Labels(3).
        If SecureStyle > 3 And SecureStyle < 7 Then
            If Labels(4).Text = "" Then
                Call InsertSecureChar(Labels(3), SecureChar, "L"c, lblTemp, 0)
            Else
                Call InsertSecureChar(Labels(4), SecureChar, "L"c, lblTemp, 0)
            End If
        End If
        lblTemp.Text = Labels(4).Text

        'if 2 word lenght is bigger than character width then enlarge
        If lblTemp.Width > Labels(4).Width Then
            Labels(4).Width = lblTemp.Width
        End If
    End Sub

    ''' <summary>
    ''' The single entry point for refilling the payee and word labels, doing nothing until
    ''' ChequeReady is set.
    ''' </summary>
    Private Sub ShowCase()
        If ChequeReady Then
            Call ShowRecipient()
            Call ShowWord()
        End If
    End Sub

    Private Sub CheckAmountWord()
        If chkPrintWord.Checked Then
            Labels(3).Visible = True
            Labels(4).Visible = True
        Else
            Labels(3).Visible = False
            Labels(4).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The second payee line is shown or hidden only when it holds text; an empty one keeps its
    ''' visibility.
    ''' </summary>
    Private Sub CheckPayee()
        If chkPrintPayee.Checked Then
            Labels(1).Visible = True
            If Labels(14).Text <> "" Then Labels(14).Visible = True
        Else
            Labels(1).Visible = False
            If Labels(14).Text <> "" Then Labels(14).Visible = False
        End If
    End Sub

    Private Sub chkPayeeNameCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPayeeNameCase.CheckedChanged
        Call ShowCase()
    End Sub
#End Region

    ''' <summary>
    ''' Round-trips the label form of a payee. "A &amp; B" becomes "A &amp;&amp; B" for display, and
    ''' converting back turns "A &amp;&amp; B" into "A &amp; B".
    ''' </summary>
    Private Function ConvertPayee(ByVal strPayee As String, Optional ByVal ConvertBack As Boolean = False) As String
        'Double each "&" so that the label displays it
        'and remove the doubled "&" again when converting back
        Dim i As Integer, Output As String = "", smallString As String
        If Not ConvertBack Then
            For i = 1 To Len(strPayee)
                smallString = Mid(strPayee, i, 1)
                If smallString = "&" Then
                    Output = Output & smallString & "&"
                Else
                    Output = Output & smallString
                End If
            Next
        Else
            For i = 1 To Len(strPayee)
                smallString = Mid(strPayee, i, 1)
                ' After an ampersand is kept, the loop index steps past the next character, which
                ' drops the second of a doubled pair.
                If smallString = "&" Then i = i + 1
                Output = Output & smallString
            Next
        End If
        Return Output
    End Function

    ''' <summary>
    ''' Refills cboPaperSource with the chosen printer's sources, in PaperSources order, so that a
    ''' selected index maps straight onto that collection.
    ''' </summary>
    Private Sub cboPrinterName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinterName.SelectedIndexChanged
        With cboPaperSource
            .Items.Clear()
            Call SetPrinter(cboPrinterName.Text, PrintCheque)

            ' Items hold PaperSource objects and the list shows their SourceName, which lets Load
            ' match the stored source by its text.
            .DisplayMember = "SourceName"
            For i As Integer = 0 To PrintCheque.PrinterSettings.PaperSources.Count - 1
                Dim ps As PaperSource = PrintCheque.PrinterSettings.PaperSources(i)
                .Items.Add(ps)
            Next
        End With
    End Sub
End Class
