''' <summary>
''' Drives the main window against a seeded database. OpenMain inserts two banks with different run
''' numbers and memo flags, plus one known payee, sets FirstTime and shows frmMain; every test
''' except the login one opens the window through it. Each step a test takes, such as
''' FinalizeCheque, a Print click or SetEnable, is checked by reading the window's fields and the
''' tables back. Closing frmMain and showing it again gives a fresh default instance, which is how
''' saved settings are shown to survive a restart. The login test skips OpenMain and FirstTime, so
''' showing the window goes through frmLogin.
''' </summary>
Public Class MainWindowTests
    Private Function OpenMain() As frmMain
        ' FB's run number '000041' must stay unchanged, while SB's '099' is the one advanced; only
        ' SB has PrintMemo set.
        Sql("INSERT INTO BankDetails (BankName, BankCode, ChequeRunNo, PrintMemo) VALUES ('First Bank', 'FB', '000041', 0)")
        Sql("INSERT INTO BankDetails (BankName, BankCode, ChequeRunNo, PrintMemo) VALUES ('Second Bank', 'SB', '099', 1)")
        Sql("INSERT INTO Recipients (Name) VALUES ('Known Payee')")
        ' FirstTime lets Show open the window directly; the password test leaves it unset and
        ' meets frmLogin.
        General.FirstTime = True
        Forms.frmMain.Show()
        Return Forms.frmMain
    End Function

    <Fact>
    Public Sub WritingAChequeAdvancesTheRunNumberAndKeepsTheNewPayee()
        FreshDb()
        ' A trial code with 12 prints left ("3Q"), held in this test's own database copy.
        Sql("INSERT INTO Register (Name, Code) VALUES ('t', 'T1:01012030:3Q')")
        Dim main As frmMain = OpenMain()
        Assert.Equal(New Object() {"FB - First Bank", "SB - Second Bank"}, main.cboBanks.Items.Cast(Of Object).ToArray())
        Assert.Equal(New Object() {"Known Payee"}, main.cboRecipient.Items.Cast(Of Object).ToArray())

        ' Index 1 picks SB, so BankCode, txtChequeNo and the memo box follow that row: '099' and
        ' PrintMemo 1.
        main.cboBanks.SelectedIndex = 1
        Assert.Equal("SB", main.BankCode)
        Assert.Equal("099", main.txtChequeNo.Text)
        Assert.True(main.txtMemo.Enabled)
        main.ShowUpdate = False
        ' ClearFields True is why the amount is empty after FinalizeCheque.
        main.ClearFields = True
        main.cboRecipient.Text = "New Payee"
        main.txtAmount.Text = "12.5"
        main.FinalizeCheque()

        ' Only the chosen bank advances: SB goes from '099' to '100' while FB stays '000041'.
        Assert.Equal("100", Scalar("SELECT ChequeRunNo FROM BankDetails WHERE BankCode = 'SB'"))
        Assert.Equal("000041", Scalar("SELECT ChequeRunNo FROM BankDetails WHERE BankCode = 'FB'"))
        Assert.Equal("100", main.txtChequeNo.Text)
        ' The new payee is inserted once into Recipients and also added to the combo.
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM Recipients WHERE Name = 'New Payee'"))
        Assert.Contains("New Payee", main.cboRecipient.Items.Cast(Of String))
        Assert.Equal("T1:01012030:33", Scalar("SELECT Code FROM Register"))
        Assert.Equal("", main.txtAmount.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub PrintIsRefusedWithoutPayeeOrTrial()
        FreshDb()
        Dim main As frmMain = OpenMain()
        StartTicker()
        main.AlertUser = True
        main.cboRecipient.Text = ""
        main.btnPrint.PerformClick()
        ' The empty payee is refused before any trial check, so only one message appears.
        Assert.Equal(New String() {"Pay To is empty."}, Messages.ToArray())

        ' No valid trial: the trial check refuses and no preview opens.
        mString.CachedCode = -1
        main.cboRecipient.Text = "Known Payee"
        main.btnPrint.PerformClick()
        Assert.StartsWith("End of Trial version.", Messages.Last())
        Assert.False(Forms.frmPrintPreview.Visible)
        main.Close()
    End Sub

    <Fact>
    Public Sub SettingsSurviveARestart()
        FreshDb()
        Dim main As frmMain = OpenMain()
        main.DateFormat = "yyyy-MM-dd"
        main.chequeMeasurement = eMeasure.Inch
        main.EnableChequeNo = True
        main.ClearFields = False
        main.PayeeCase = True
        main.SetEnable()
        main.Close()

        ' MScale is zeroed so that 1440 after the restart, the twips in an inch, can come only
        ' from Show reading the saved inch setting.
        mGraphic.MScale = 0
        ' After Close, Forms.frmMain gives a new instance, so every value below is read back from
        ' storage.
        main = Forms.frmMain
        main.Show()
        Assert.Equal("yyyy-MM-dd", main.DateFormat)
        Assert.Equal(CInt(eMeasure.Inch), main.chequeMeasurement)
        Assert.Equal(1440L, mGraphic.MScale)
        Assert.True(main.EnableChequeNo)
        Assert.False(main.txtChequeNo.ReadOnly)
        Assert.False(main.ClearFields)
        Assert.True(main.PayeeCase)
        main.Close()
    End Sub

    <Fact>
    Public Sub AStartThatIsNotTheFirstAsksForThePassword()
        FreshDb()
        Sql("INSERT INTO usersinfo (pID) VALUES ('secret')")
        Later("frmLogin", Sub(f)
                              For i As Integer = 1 To 3
                                  CType(f, frmLogin).txtPass.Text = "wrong"
                                  CType(f, frmLogin).btnOK.PerformClick()
                              Next
                          End Sub)
        Forms.frmMain.Show()
        ' Three wrong passwords give one 'Access Denied' each and leave the main window hidden.
        Assert.False(Forms.frmMain.Visible)
        Assert.Equal(New String() {"Access Denied", "Access Denied", "Access Denied"}, Messages.ToArray())

        Later("frmLogin", Sub(f)
                              CType(f, frmLogin).txtPass.Text = "secret"
                              CType(f, frmLogin).btnOK.PerformClick()
                          End Sub)
        Forms.frmMain.Show()
        Assert.True(Forms.frmMain.Visible)
        Forms.frmMain.Close()
    End Sub
End Class
