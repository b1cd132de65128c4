Imports Microsoft.Win32

''' <summary>The Getting Started Wizard walked as a first-run user walks it, and the login after it.</summary>
Public Class StartWizardTests
    ''' <summary>
    ''' The text that the trial server's refusal must carry. The wizard shows it after "Error: " in
    ''' its connect label and in one message box.
    ''' </summary>
    Private Const Refusal As String = "Trial registration is not available on this machine"

    ' Opens the wizard on a fresh database and ticks the privacy policy; leaves it on the contact page.
    Private Function OpenWizard() As frmStart
        FreshDb()
        ' With no handler waiting, the ticker answers every message box with OK, so the wizard's
        ' warnings cannot block these tests.
        StartTicker()
        Dim w As frmStart = Forms.frmStart
        w.Show()
        ' The first Next reaches a page whose Next stays disabled until the privacy box is ticked.
        ' The second Next then reaches the contact page.
        w.btnNext.PerformClick()
        Assert.False(w.btnNext.Enabled)
        w.chkPrivacy.Checked = True
        w.btnNext.PerformClick()
        Return w
    End Function

    Private Sub FillContact(ByVal w As frmStart)
        w.txtFirstName.Text = "Ann" : w.txtLastName.Text = "Lee" : w.txtCoName.Text = "Acme" : w.txtCoAddress1.Text = "1 Road"
        w.txtCoCity.Text = "Town" : w.txtCoState.Text = "State" : w.txtCoPostcode.Text = "1234" : w.cboCoCountry.Text = "Malaysia"
        w.txtCoEmail.Text = "ann@acme.example"
    End Sub

    ' Types one bank as a user does (leaving the code box upper-cases it) and presses Next.
    Private Sub Bank(ByVal w As frmStart, ByVal name As String, ByVal code As String, ByVal chequeNo As String)
        w.txtBankName.Text = name
        ' Focus moves through the code box, the cheque box and Next, so each box is left before
        ' the click, which is when the code box upper-cases its text.
        w.txtBankCode.Focus() : w.txtBankCode.Text = code
        w.txtChequeNo.Focus() : w.txtChequeNo.Text = chequeNo
        w.btnNext.Focus() : w.btnNext.PerformClick()
    End Sub

    Private Sub Passwords(ByVal w As frmStart, ByVal first As String, ByVal second As String)
        w.txtNewPass1.Text = first : w.txtNewPass2.Text = second
        w.btnNext.PerformClick()
    End Sub

    <Fact>
    Public Sub WizardRefusesMissingFieldsRepeatedBankCodesAndMismatchedPasswords()
        Dim w As frmStart = OpenWizard()
        ' Pressed while the contact page is empty, Next keeps the wizard on that page.
        w.btnNext.PerformClick()
        Assert.True(w.pan3CoDetails.Visible)
        FillContact(w)
        w.btnNext.PerformClick()
        w.txtNoBanks.Value = 2
        w.btnNext.PerformClick()
        Bank(w, "First Bank", "fb 1", "")
        Assert.Equal("Bank no 1 of 2", w.lblBankNo.Text)
        Bank(w, "First Bank", "fb 1", "100001")
        Assert.Equal("Bank no 2 of 2", w.lblBankNo.Text)
        ' The test expects F B1 to count as a repeat of the fb 1 already given, so the wizard
        ' stays at bank 2 of 2 until sb2.
        Bank(w, "Second Bank", "F B1", "500")
        Assert.Equal("Bank no 2 of 2", w.lblBankNo.Text)
        Bank(w, "Second Bank", "sb2", "500")
        Assert.True(w.pan6LoginInfo.Visible)
        ' Mismatched passwords keep the login page and clear the first password box.
        Passwords(w, "one", "two")

        Assert.True(w.pan6LoginInfo.Visible)
        Assert.Equal("", w.txtNewPass1.Text)
        ' Exactly these five boxes, in this order, appear across the whole walk.
        Assert.Equal({"You must complete your name, company name, and address' information to continue.",
                      "You must input a valid email to continue.",
                      "Cheque number cannot left emtpy.",
                      "Bank Code already exist. Please re-type again.",
                      "Password are not match. Please re-enter passsword."}, Messages)
    End Sub

    <Fact>
    Public Sub RegistrationReachesTheTrialServerAndShowsItsRefusal()
        Dim w As frmStart = OpenWizard()
        FillContact(w)
        w.btnNext.PerformClick()
        ' With the bank count left unchanged, one bank is enough to reach the password page.
        w.btnNext.PerformClick()
        Bank(w, "First Bank", "FB", "100001")
        Passwords(w, "secret", "secret")

        Assert.True(w.pan8Connect.Visible)
        Assert.Contains("Error: " & Refusal, w.lblConnectDesc.Text)
        Assert.StartsWith("Error: " & Refusal, Messages.Single())
        ' Finish stays usable after the refusal, yet nothing is saved: no register row, no bank
        ' row and no program key under LocalMachine.
        Assert.True(w.btnFinish.Enabled)
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM Register"))
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM BankDetails"))
        Assert.Null(Registry.LocalMachine.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2"))
    End Sub

    ' Types a password in the login box and presses OK.
    Private Sub Enter(ByVal f As Form, ByVal pass As String)
        Dim login As frmLogin = DirectCast(f, frmLogin)
        login.txtPass.Text = pass
        login.btnOK.PerformClick()
    End Sub

    <Fact>
    Public Sub LoginOpensTheMainWindowOnTheRightPasswordAndClosesOnTheThirdWrongOne()
        FreshDb()
        Sql("INSERT INTO usersinfo (pID) VALUES ('secret')")
        General.pID = "secret"
        General.FirstTime = True

        ' The typing runs from the form's own loop, so that the ticker answers each "Access Denied".
        OnShown("frmLogin", Sub(f) f.BeginInvoke(Sub()
                                                     Enter(f, "a") : Enter(f, "b") : Enter(f, "c")
                                                 End Sub))
        Forms.frmLogin.ShowLogin()
        ' Three wrong passwords give three refusals and end the login without showing the main
        ' window.
        Assert.Equal({"Access Denied", "Access Denied", "Access Denied"}, Messages)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is frmMain AndAlso f.Visible)

        OnShown("frmLogin", Sub(f) f.BeginInvoke(Sub()
                                                     ' A wrong password and then the right one give one
                                                     ' more refusal, four in all, and then the main
                                                     ' window shows.
                                                     Enter(f, "wrong") : Enter(f, "secret")
                                                 End Sub))
        Forms.frmLogin.ShowLogin()
        Assert.Equal(4, Messages.Count)
        Assert.True(Forms.frmMain.Visible)
        Forms.frmMain.Close()
    End Sub

    ''' <summary>
    ''' Writes the old version's database, at the path the wizard reads, with a company, settings
    ''' and two banks, runs change on it, and opens the wizard on it answering Yes to the import.
    ''' </summary>
    Private Sub ImportOldVersion(ByVal change As String)
        Dim oldDir As String = Path.Combine(FileIO.SpecialDirectories.ProgramFiles, "ezyCheque Lite")
        Directory.CreateDirectory(oldDir)
        Try
            ' An empty file is written first, for the connection to open as the old database.
            File.WriteAllBytes(Path.Combine(oldDir, "chequedb.mdb"), {})
            Dim old As New ADODB.Connection
            old.ConnectionString = "data source=" & Path.Combine(oldDir, "chequedb.mdb")
            old.Open()
            old.Execute("CREATE TABLE Company (Name)")
            old.Execute("INSERT INTO Company VALUES ('Old Payee')")
            old.Execute("CREATE TABLE Settings (DateFormat, WordCase, ClearData, AlertUser, RegisterUser)")
            old.Execute("INSERT INTO Settings VALUES ('dd/mm/yyyy', 'UPPER CASE', 0, 1, 'Old Co')")
            ' Name=value pairs are joined by bars. The loops below add a position triple for each
            ' date digit and a font triple for six printed fields, so one string holds the layout
            ' columns and their values.
            Dim layout As String = "AmountLanguage=1|PrinterName='[Default]'|Orientation='L'|ChequeWidth=11520|ChequeHeight=5760|ChequeTop=0|ChequeLeft=0|DateType=0|DateLeft=6360|DateTop=360|DateWidth=1575|RecipientLeft=600|RecipientTop=1440|RecipientWidth=4695|AmountLeft=6240|AmountTop=1800|AmountWidth=1695|Word1Left=720|Word1Top=1920|Word1Width=5295|Word2Left=240|Word2Top=2400|Word2Width=5655"
            For Each f As String In {"D1", "D2", "M1", "M2", "Y1", "Y2", "Y3", "Y4"}
                layout &= "|SDate" & f & "Left=6360|SDate" & f & "Top=360|SDate" & f & "Width=255"
            Next
            For Each f As String In {"Date", "Recipient", "Amount", "Word1", "Word2", "SDate"}
                layout &= "|" & f & "Font='Arial'|" & f & "FontSize=9|" & f & "FontStyle=0"
            Next
            ' Each pair is split at =, so ChequeWidth=11520 gives the column ChequeWidth and the
            ' value 11520, while PrinterName='[Default]' keeps its quotes and goes in as a string.
            Dim pairs = layout.Split("|"c).Select(Function(p) p.Split("="c)).ToList()
            old.Execute("CREATE TABLE BankCheque (BankName, BankCode, AccNo, BankAdd, Notes, " & String.Join(", ", pairs.Select(Function(p) p(0))) & ")")
            For Each bank As String In {"'Old Bank', 'OB'", "'Other Bank', 'OT'"}
                ' The names and values come from the same list, so each row fills its layout
                ' columns in order. Both banks share one layout and differ only in name and code.
                old.Execute("INSERT INTO BankCheque VALUES (" & bank & ", '1', '', '', " & String.Join(", ", pairs.Select(Function(p) p(1))) & ")")
            Next
            ' This runs after both banks exist, so a test can spoil one of them.
            If change <> "" Then old.Execute(change)
            old.Close()
            Answer(DialogResult.Yes)
            Forms.frmStart.Show()
        Finally
            ' The folder is deleted even if a step fails. Because it goes as soon as Show returns,
            ' the import must have run by then.
            Directory.Delete(oldDir, True)
        End Try
    End Sub

    <Fact>
    Public Sub AnOldVersionIsImportedAndItsBankPrintsFromTheMainWindow()
        FreshDb()
        ImportOldVersion("")

        Assert.Equal("Total banks record(s) imported: 2", Messages.Last())
        ' The old settings' RegisterUser, Old Co, fills the company name.
        Assert.Equal("Old Co", Forms.frmStart.txtCoName.Text)
        ' The old dd/mm/yyyy is saved as dd/MM/yyyy in the user's settings key.
        Assert.Equal("dd/MM/yyyy", Registry.CurrentUser.OpenSubKey(General.RegAdd_Set).GetValue("DateFormat"))
        Assert.Equal("Old Payee", Scalar("SELECT Name FROM Recipients"))
        ' Both banks get English words from AmountLanguage 1, an empty paper source and A4 paper.
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM BankDetails WHERE AmountLanguage = 'English' AND PrinterPaperSource = '' AND PrinterPaperSize = 'A4'"))
        Forms.frmStart.Close()
        Messages.Clear()

        Sql("INSERT INTO Register (Name, Code) VALUES ('t', 'ID:01012030:3Q')")
        General.FirstTime = True
        Dim main As frmMain = Forms.frmMain, shown As New List(Of String)
        main.Show()
        main.cboBanks.SelectedIndex = 1
        main.cboRecipient.Text = "Old Payee"
        main.txtAmount.Text = "10.00"
        ' shown(5) is the amount the preview showed, and the upper-cased printed text must name
        ' the imported payee.
        Dim text As String = PrintFromMain(shown, "10.00")
        Assert.Empty(Messages)
        Assert.Contains("10.00", shown(5))
        Assert.Contains("OLD PAYEE", text.ToUpper())
        main.Close()
    End Sub

    <Fact>
    Public Sub AnImportThatFailsIsRolledBackAndTheWizardGoesOn()
        FreshDb()
        ' An old bank with an empty width fails the bank import; the wizard's own contact row lasts past a new start.
        ImportOldVersion("UPDATE BankCheque SET ChequeWidth = NULL WHERE BankCode = 'OT'")
        Forms.frmStart.Close()
        ' After reopening, only committed work remains: the recipient import lasted, the bank
        ' import left no row (not even the sound OB bank), and the contact row is there.
        Reopen()

        Assert.Equal("Old Payee", Scalar("SELECT Name FROM Recipients"))
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM BankDetails"))
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM UserContact"))
    End Sub
End Class
