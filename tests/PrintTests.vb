Imports System.Diagnostics

Public Class PrintTests
    ''' <summary>
    ''' The language file that ships in clang beside the exe; both ReadLanguageTitle and strConvert
    ''' read it.
    ''' </summary>
    Private Shared ReadOnly English As String = Path.Combine(Application.StartupPath, "clang", "English.txt")

    <Fact>
    Public Sub AmountInWordsReadsTheShippedEnglishFile()
        Assert.Equal("English", ReadLanguageTitle(English))
        ' Amounts arrive with thousands commas; zero groups are skipped, so '1,000,005.00' drops
        ' the thousands and '999,000,012,000.00' the millions, and a zero whole part or zero cents
        ' drops that part.
        Assert.Equal("One Thousand Two Hundred Thirty Four And Cents Fifty Six Only.", strConvert("1,234.56", English))
        Assert.Equal("Cents Fifty Six Only.", strConvert("0.56", English))
        Assert.Equal("Five Hundred Only.", strConvert("500.00", English))
        Assert.Equal("One Million Five Only.", strConvert("1,000,005.00", English))
        Assert.Equal("Nine Hundred Ninety Nine Billion Twelve Thousand Only.", strConvert("999,000,012,000.00", English))
    End Sub

    ''' <summary>The default layout frmStart inserts, with a narrow payee line and secure characters.</summary>
    Private Shared Sub InsertBank(ByVal code As String, Optional ByVal dateType As Integer = 0)
        ' Every column is one name=value pair; an empty value such as ChequeImgPath= still splits
        ' into two parts, the second one empty.
        Dim layout As String = "BankName=Test Bank|BankCode=" & code & "|ChequeRunNo=000101|AmountLanguage=English|ChequeImgPath=|PrinterName=[Default]|Orientation=1|ChequeWidth=11520|ChequeHeight=5760|ChequeTop=0|ChequeLeft=0|DateType=" & dateType & "|DateLeft=6360|DateTop=360|DateWidth=1575|RecipientLeft=600|RecipientTop=1440|RecipientWidth=2400|AmountLeft=6240|AmountTop=1800|AmountWidth=2400|Word1Left=720|Word1Top=1920|Word1Width=4000|Word2Left=240|Word2Top=2400|Word2Width=5655|SDateD1Left=6360|SDateD1Top=360|SDateD1Width=255|SDateD2Left=6600|SDateD2Top=360|SDateD2Width=305|SDateM1Left=6935|SDateM1Top=360|SDateM1Width=305|SDateM2Left=7240|SDateM2Top=360|SDateM2Width=305|SDateY1Left=7545|SDateY1Top=360|SDateY1Width=305|SDateY2Left=7850|SDateY2Top=360|SDateY2Width=305|SDateY3Left=8155|SDateY3Top=360|SDateY3Width=305|SDateY4Left=8460|SDateY4Top=360|SDateY4Width=305|PrintMemo=1|MemoLeft=240|MemoTop=2880|MemoWidth=5655|SecureStyle=4|SecureChar=*|PrinterPaperSource=|PrinterPaperSize=A4"
        ' Each of the seven fields gets three more columns: Arial, size 9 and style 0.
        For Each f As String In {"Date", "Recipient", "Amount", "Word1", "Word2", "SDate", "Memo"}
            layout &= "|" & f & "Font=Arial|" & f & "FontSize=9|" & f & "FontStyle=0"
        Next
        Dim pairs = layout.Split("|"c).Select(Function(p) p.Split("="c)).ToList()
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = General.ChequeDB
        ' One '?' per pair keeps the placeholders and the appended parameters in the same order,
        ' which positional parameters need.
        cmd.CommandText = "INSERT INTO BankDetails (" & String.Join(", ", pairs.Select(Function(p) p(0))) & ") VALUES (" & String.Join(", ", pairs.Select(Function(p) "?")) & ")"
        For Each p In pairs
            ' Every parameter is adVarWChar of up to 255 characters, so numbers and flags such as
            ' 11520 or 1 are sent as strings.
            cmd.Parameters.Append(cmd.CreateParameter(p(0), ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, p(1)))
        Next
        cmd.Execute()
    End Sub

    Private Shared Sub SetMain(ByVal amount As String)
        With Forms.frmMain
            .BankCode = "TB" : .ChequeType = 1 : .DateFormat = "dd/MM/yyyy" : .WordCase = "Proper Case"
            .PrintPayee = True : .PrintAmountWord = True : .ShowUpdate = False : .ClearFields = False : .PayeeCase = False
            ' The payee is too long for the 2400-twip RecipientWidth, so the preview splits it
            ' across two lines.
            .cboRecipient.Text = "Northwind Trading Company & Sons of Kuala Lumpur"
            .txtAmount.Text = amount : .txtMemo.Text = "Invoice 42" : .txtChequeNo.Text = "000101"
            ' 9 March 2024 reads 09/03/2024 in dd/MM/yyyy and 09032024 in the date boxes.
            .chkPrintDate.Checked = True : .dpDate.Value = New Date(2024, 3, 9)
        End With
    End Sub

    <Fact>
    Public Sub PreviewFromTheMainWindowPrintsTheChequeWithTheMemoOnlyForABankThatPrintsIt()
        FreshDb()
        InsertBank("TB")
        InsertBank("NM")
        ' NM differs from TB only in PrintMemo, so the last part of the test isolates the memo
        ' rule.
        Sql("UPDATE BankDetails SET PrintMemo = FALSE WHERE BankCode = 'NM'")
        Sql("INSERT INTO Register (Name, Code) VALUES ('t', 'ID:01012030:3Q')")
        General.FirstTime = True
        Forms.frmMain.Show()
        SetMain("1,234.56")
        Dim shown As New List(Of String)

        ' By the assertions, shown lists the preview's language, date, two payee lines, one
        ' non-empty entry, then the amount, words, memo and a memo flag.
        Dim text As String = PrintFromMain(shown, "Northwind")
        Assert.Equal({"English", "09/03/2024"}, shown.Take(2))
        Assert.StartsWith(" Northwind", shown(2))
        Assert.EndsWith("Lumpur", shown(3))
        Assert.NotEqual("", shown(4))
        Assert.Equal({"1,234.56", "One Thousand Two Hundred Thirty Four And Cents Fifty Six Only.", "Invoice 42", "True"}, shown.Skip(5))
        ' After printing, the word case reads UPPER CASE, matching the upper-case words in the
        ' printed text.
        Assert.Equal("UPPER CASE", Forms.frmMain.WordCase)
        ' The run number advances by one and keeps its six digits: 000101 becomes 000102.
        Assert.Equal("000102", Scalar("SELECT ChequeRunNo FROM BankDetails WHERE BankCode = 'TB'"))
        ' The expected register code is built by TrialNo2Code from 11 rather than written out.
        Assert.Equal("ID:01012030:" & New TrialValidator().TrialNo2Code(11), Scalar("SELECT Code FROM Register"))
        For Each part In {"Northwind Trading", "Company & Sons of Kuala Lumpur", "1,234.56", "ONE THOUSAND TWO HUNDRED THIRTY FOUR AND CENTS FIFTY SIX ONLY.", "09/03/2024", "Invoice 42"}
            Assert.Contains(part, text)
        Next

        ' Print pressed twice in one preview prints the same page twice, and the preview keeps its places.
        Dim places As New List(Of Drawing.Point())
        Later("frmPrintPreview", Sub(f)
                                     Dim p As frmPrintPreview = CType(f, frmPrintPreview)
                                     For n As Integer = 1 To 2
                                         ' Label positions are recorded before each print and
                                         ' after both, so places(0) = places(2) shows that
                                         ' printing moved nothing.
                                         places.Add(p.Labels.Select(Function(l) l.Location).ToArray())
                                         Dim since As Date = Date.Now
                                         p.cmdPrint.PerformClick()
                                         ' text keeps only the second print, which must still hold
                                         ' the full payee.
                                         text = Printed(since, "Northwind")
                                     Next
                                     places.Add(p.Labels.Select(Function(l) l.Location).ToArray())
                                     p.Close()
                                 End Sub)
        Forms.frmMain.btnPrint.PerformClick()
        Assert.Equal(places(0), places(2))
        Assert.Contains("Company & Sons of Kuala Lumpur", text)

        shown.Clear()
        ' Index 1 is NM, whose PrintMemo is false.
        Forms.frmMain.cboBanks.SelectedIndex = 1
        text = PrintFromMain(shown, "Northwind")
        ' The memo still appears in the preview, flagged False, and is kept off the printed page.
        Assert.Equal({"Invoice 42", "False"}, shown.Skip(7))
        Assert.Contains("1,234.56", text)
        Assert.DoesNotContain("Invoice 42", text)
    End Sub

    <Fact>
    Public Sub PreviewReportsAMissingBankAndATooLongAmount()
        FreshDb()
        InsertBank("TB")
        SetMain("1,234,567,890,123.00")
        ' XX has no row in BankDetails, which the preview reports as an error.
        Forms.frmMain.BankCode = "XX"
        StartTicker()
        Forms.frmPrintPreview.ShowDialog()
        Assert.Equal({"Error retrieving Bank's cheque data. Try again."}, Messages)

        Forms.frmMain.BankCode = "TB"
        ' With TB back, the amount above a trillion is the next refusal.
        Forms.frmPrintPreview.Show()
        Assert.Equal("Invalid amount. Amount can't exceed trillion value.", Messages.Last())
        Forms.frmPrintPreview.Close()

        ' A bank whose language has no file here gets the first language there is, and one with no
        ' fill character gets no fill.
        Sql("UPDATE BankDetails SET AmountLanguage = 'Esperanto', SecureChar = ''")
        Messages.Clear()
        Forms.frmMain.txtAmount.Text = "1,234.56"
        Forms.frmPrintPreview.Show()
        ' The unknown language and the empty fill raise no message.
        Assert.Empty(Messages)
        Assert.Equal("English", Forms.frmPrintPreview.cboLanguage.Text)
        ' Labels(3) holds the words and Labels(2) the amount, shown bare now that SecureChar is
        ' empty.
        Assert.StartsWith(" One Thousand", Forms.frmPrintPreview.Labels(3).Text)
        Assert.Equal("1,234.56", Forms.frmPrintPreview.Labels(2).Text)
        Forms.frmPrintPreview.Close()
    End Sub

    <Fact>
    Public Sub SeparationChequeShowsOnlyTheDateInItsBoxes()
        FreshDb()
        ' The bank is inserted with DateType 2, and the main window is set to ChequeType 2 below.
        InsertBank("TB", 2)
        SetMain("1,234.56")
        Forms.frmMain.ChequeType = 2
        Dim p = Forms.frmPrintPreview
        p.Show()
        ' Labels 5 to 12 are the eight date boxes, one digit each: day 09, month 03, year 2024.
        Assert.Equal("09032024", String.Concat(p.Labels.Skip(5).Take(8).Select(Function(l) l.Text)))
        ' Of the fifteen labels, only those eight date boxes are visible.
        Assert.Equal({False, False, False, False, False, True, True, True, True, True, True, True, True, False, False}, p.Labels.Select(Function(l) l.Visible).ToArray())
        ' For this layout, word printing cannot be toggled.
        Assert.False(p.chkPrintWord.Enabled)
        p.Close()
    End Sub
End Class
