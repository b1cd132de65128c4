''' <summary>
''' Tests the bank setup screen against a fresh database. Open seeds it with two banks, AAA and BBB,
''' inserted by parameterised commands with fixed layout values, runs any extra SQL, fixes the scale
''' at centimetres and reloads frmMain's bank list. Each test drives the screen through
''' PerformClick, setting dialog answers and file choices before the click that asks for them.
''' Results are checked against the shown Messages and against stored columns read back with Col,
''' often after Reopen, to prove a save was kept. Refuse makes a later update or delete fail, so
''' failure paths can be checked before the refused operation succeeds.
''' </summary>
Public Class BankSetupTests
    Private Shared Sub AddBank(ByVal code As String, ByVal name As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = General.ChequeDB
        cmd.CommandText = "INSERT INTO BankDetails (BankName, BankCode, AccNo, Branch, BankAdd, ChequeRunNo, Notes, AmountLanguage, ChequeImgPath, PrinterName, Orientation, ChequeWidth, ChequeHeight, ChequeTop, ChequeLeft, DateType, DateLeft, DateTop, DateWidth, DateFont, DateFontSize, DateFontStyle, RecipientLeft, RecipientTop, RecipientWidth, RecipientFont, RecipientFontSize, RecipientFontStyle, AmountLeft, AmountTop, AmountWidth, AmountFont, AmountFontsize, AmountFontStyle, Word1Left, Word1Top, Word1Width, Word1Font, Word1FontSize, Word1FontStyle, Word2Left, Word2Top, Word2Width, Word2Font, Word2FontSize, Word2FontStyle, SDateD1Left, SDateD1Top, SDateD1Width, SDateD2Left, SDateD2Top, SDateD2Width, SDateM1Left, SDateM1Top, SDateM1Width, SDateM2Left, SDateM2Top, SDateM2Width, SDateY1Left, SDateY1Top, SDateY1Width, SDateY2Left, SDateY2Top, SDateY2Width, SDateY3Left, SDateY3Top, SDateY3Width, SDateY4Left, SDateY4Top, SDateY4Width, SDateFont, SDateFontSize, SDateFontStyle, PrintMemo, MemoLeft, MemoTop, MemoWidth, MemoFont, MemoFontSize, MemoFontStyle, SecureStyle, SecureChar, PrinterPaperSource, PrinterPaperSize) VALUES (" & _
            "?, ?, ""1"", """", """", ""100001"", """", ""English"", """", ""[Default]"", 1, 11520, 5760, 0, 0, 0, 6360, 360, 1575, ""Arial"", 9, 0, 600, 1440, 4695, ""Arial"", 9, 0, 6240, 1800, 1695, ""Arial"", 9, 0, 720, 1920, 5295, ""Arial"", 9, 0, 240, 2400, 5655, ""Arial"", 9, 0, 6360, 360, 255, 6600, 360, 305, 6935, 360, 305, 7240, 360, 305, 7545, 360, 305, 7850, 360, 305, 8155, 360, 305, 8460, 360, 305, ""Arial"", 9, 0, FALSE, 240, 2880, 5655, ""Arial"", 9, 0, 0, ""*"", """", ""A4"")"
        For Each v As String In {name, code}
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, v))
        Next
        cmd.Execute()
    End Sub

    ''' <summary>Two banks (AAA, BBB) after sql runs, frmMain's list loaded and the bank screen shown.</summary>
    Private Shared Function Open(Optional ByVal sql As String = Nothing) As frmBankSetup
        FreshDb()
        AddBank("AAA", "Ledger Bank")
        AddBank("BBB", "Second")
        If sql IsNot Nothing Then Ui.Sql(sql)
        mGraphic.MScale = 567
        Forms.frmMain.chequeMeasurement = 1
        Forms.frmMain.cboBanks.SelectedIndex = -1
        Forms.frmMain.LoadBanksComboBox()
        Forms.frmBankSetup.Show()
        Return Forms.frmBankSetup
    End Function

    Private Shared Function Col(ByVal code As String, ByVal name As String) As Object
        Return Scalar("SELECT " & name & " FROM BankDetails WHERE BankCode = '" & code & "'")
    End Function

    <Fact>
    Public Sub EditSavesAccountNumberAndDraggedAmount()
        Dim img As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Call New Drawing.Bitmap(8, 4).Save(img, Drawing.Imaging.ImageFormat.Png)
        Dim f = Open("UPDATE BankDetails SET ChequeImgPath = '" & img & "' WHERE BankCode = 'AAA'")
        ' The database refuses an account number wider than 20 characters, as Jet refuses text wider than its field.
        Refuse("UPDATE", "BankDetails", "length(new.AccNo) > 20")
        f.btnEdit.PerformClick()
        f.txtAccNo.Text = New String("9"c, 30)
        Drag(f.Labels(2), 5, 5, 45, 25)
        ' Moved with its position box and then clicked without a drag, the recipient stays where the box put it.
        Dim raise = Sub(c As Control, name As String, e As EventArgs) GetType(Control).GetMethod("On" & name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
        f.TabControl1.SelectTab("TabPage2")
        f.LBFields.SelectedIndex = 1
        raise(f.txtFieldLeft, "GotFocus", EventArgs.Empty)
        f.txtFieldLeft.Value += 1
        Dim moved As Integer = f.Labels(1).Left
        Dim click = Sub(c As Control) Array.ForEach({"MouseDown", "MouseUp"}, Sub(name) raise(c, name, New MouseEventArgs(MouseButtons.Left, 1, 3, 3, 0)))
        click(f.Labels(1))
        Assert.Equal(moved, f.Labels(1).Left)
        ' So does a resize handle clicked without a drag after another move.
        f.txtFieldLeft.Value += 1
        moved = f.Labels(1).Left
        click(f.Pictures(4))
        Assert.Equal(moved, f.Labels(1).Left)
        ' The memo, hidden while selected and shown again, is the memo when clicked.
        f.chkPrintMemo.Checked = True
        click(f.Labels(13))
        f.chkPrintMemo.Checked = False
        f.chkPrintMemo.Checked = True
        click(f.Labels(13))
        Assert.Equal(13, f.LBFields.SelectedIndex)
        f.TabControl1.SelectTab("TabPage4")
        Answer(DialogResult.Yes)
        f.btnDeleteImage.PerformClick()
        f.btnSave.PerformClick()
        ' The failed save keeps the edits on screen in edit mode; the next save is kept once the database is reopened.
        Assert.Contains("Save Bank", Messages.Last())
        Assert.True(f.btnEditCancel.Visible)
        f.txtAccNo.Text = "12-345"
        f.btnSave.PerformClick()
        Reopen()
        Assert.Equal("12-345", Col("AAA", "AccNo"))
        Assert.Equal(6240L + 600, CLng(Col("AAA", "AmountLeft")))
        Assert.Equal(1800L + 300, CLng(Col("AAA", "AmountTop")))
        Assert.Equal("1", Col("BBB", "AccNo"))
        Assert.Equal("", Col("AAA", "ChequeImgPath"))
        Assert.False(File.Exists(img))
        Assert.Equal(2, Messages.Count)
    End Sub

    <Fact>
    Public Sub ExportedBankImportsIntoTheOtherBank()
        Dim f = Open("UPDATE BankDetails SET AmountLeft = 6840, AmountTop = 2100, ChequeWidth = 12000, DateType = 2, SDateFontSize = 12 WHERE BankCode = 'AAA'")
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ebf")
        ' On a system whose decimal separator is a comma, a font of 10.5 points goes through export, import and save.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            f.btnEdit.PerformClick()
            f.Labels(3).Font = New Drawing.Font("Arial", 10.5!) ' as the font dialog sets it
            f.TabControl1.SelectTab("TabPage4")
            ChooseFile(file)
            f.btnExport.PerformClick()
            Assert.Equal({"Export file successed."}, Messages)
            f.btnEditCancel.PerformClick()
            f.cboBanks.SelectedIndex = 1
            f.btnEdit.PerformClick()
            f.TabControl1.SelectTab("TabPage4")
            Answer(DialogResult.Yes)
            ChooseFile(file)
            f.btnImport.PerformClick()
            Assert.Equal(10.5!, f.Labels(3).Font.Size)
            f.btnSave.PerformClick()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Equal(2, Messages.Count)
        For Each name As String In {"AmountLeft", "AmountTop", "ChequeWidth", "DateType", "SDateFontSize", "SDateY4Left", "MemoTop"}
            Assert.Equal(Col("AAA", name), Col("BBB", name))
        Next
        Assert.Equal("Second", Col("BBB", "BankName"))
    End Sub

    <Fact>
    Public Sub DeleteAsksRemovesTheBankAndRefreshesTheMainList()
        Dim f = Open()
        Answer(DialogResult.No)
        f.btnDelete.PerformClick()
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM BankDetails"))
        ' While the row is locked the delete fails with a message; once it is free, the delete is kept.
        Refuse("DELETE", "BankDetails", "1")
        Answer(DialogResult.Yes)
        f.btnDelete.PerformClick()
        Assert.Contains("Delete Bank", Messages.Last())
        Ui.Sql("DROP TRIGGER refuseDELETEBankDetails")
        Answer(DialogResult.Yes)
        f.btnDelete.PerformClick()
        Assert.Null(Col("AAA", "ID"))
        Assert.Equal("BBB - Second", f.cboBanks.Text)
        f.cmdExit.PerformClick()
        Assert.Equal({"BBB - Second"}, Forms.frmMain.cboBanks.Items.Cast(Of String))
        Reopen()
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM BankDetails"))
    End Sub

    <Fact>
    Public Sub ChoosingABankAfterOneFailedToLoadLoadsIt()
        Dim f = Open("UPDATE BankDetails SET AccNo = NULL WHERE BankCode = 'BBB'")
        StartTicker()
        f.cboBanks.SelectedIndex = 1
        Assert.Contains("Retrieve Bank", Assert.Single(Messages))
        f.cboBanks.SelectedIndex = 0
        Assert.Equal("Ledger Bank", f.txtBankName.Text)
    End Sub

    <Fact>
    Public Sub ChequeLocationIsSavedWithTheBank()
        Dim f = Open("UPDATE BankDetails SET AmountLanguage = 'Esperanto', SecureStyle = 4 WHERE BankCode = 'AAA'")
        f.btnEdit.PerformClick()
        f.TabControl1.SelectTab("TabPage3")
        Dim since As Date = Date.Now
        Dim texts As New List(Of String())
        Later("frmChequeLocation", Sub(l)
                                       Dim c = DirectCast(l, frmChequeLocation)
                                       ' A sample that fails, here for want of a language, leaves the fields as they were.
                                       texts.Add(f.Labels.Select(Function(x) x.Text).ToArray())
                                       c.btnPrintSample.PerformClick()
                                       texts.Add(f.Labels.Select(Function(x) x.Text).ToArray())
                                       f.cboLanguage.SelectedIndex = 0
                                       c.btnPrintSample.PerformClick()
                                       c.radioPortrait.Checked = True
                                       c.btnBottomRight.PerformClick()
                                       c.btnOK.PerformClick()
                                   End Sub)
        f.btnChangeChequeLocation.PerformClick()
        Assert.Equal(texts(0), texts(1))
        Assert.StartsWith("Error #", Messages.Single())
        ' Secure style 4 pads the words with three fill characters on each side.
        Dim sample As String = Printed(since, "CHEQUE WRITER")
        Assert.Contains("*** ONE HUNDRED", sample)
        Assert.Contains("ONLY. ***", sample)
        Assert.Equal("Portrait", f.lblOrientation.Text)
        f.btnSave.PerformClick()
        Assert.Equal(2L, CLng(Col("AAA", "Orientation")))
        Assert.Equal(6152L, CLng(Col("AAA", "ChequeTop")))
        Assert.Equal(5250L, CLng(Col("AAA", "ChequeLeft")))
    End Sub

    <Fact>
    Public Sub SampleAndRulerPrintToThePdfPrinter()
        Dim since As DateTime = DateTime.Now.AddSeconds(-1)
        Dim f = Open()
        f.btnEdit.PerformClick()
        f.TabControl1.SelectTab("TabPage3")
        f.btnPrintSample.PerformClick()
        f.btnPrintRuler.PerformClick()
        f.btnEditCancel.PerformClick()
        Assert.Empty(Messages)
        Assert.Contains("123,456,789.00", Printed(since, "AAA - Ledger Bank - Sample Output"))
        Assert.Contains("AAA - Ledger Bank", Printed(since, "Measure the words accordingly"))
        ' With no language file for the bank the sample fails, and the fields keep their texts and places.
        f = Open("UPDATE BankDetails SET AmountLanguage = ""Latin"" WHERE BankCode = 'AAA'")
        f.btnEdit.PerformClick()
        f.TabControl1.SelectTab("TabPage3")
        Dim left As Integer = f.Labels(1).Left
        Answer(DialogResult.OK)
        f.btnPrintSample.PerformClick()
        Assert.Contains("Printing Design Sample", Assert.Single(Messages))
        Assert.Equal("- Recipient -", f.Labels(1).Text)
        Assert.Equal(left, f.Labels(1).Left)
    End Sub
End Class
