Imports Microsoft.Win32

''' <summary>The Getting Started Wizard walked as a first-run user walks it, and the login after it.</summary>
Public Class StartWizardTests
    Private Const Refusal As String = "Trial registration is not available on this machine"

    ' Opens the wizard on a fresh database and ticks the privacy policy; leaves it on the contact page.
    Private Function OpenWizard() As frmStart
        FreshDb()
        StartTicker()
        Dim w As frmStart = Forms.frmStart
        w.Show()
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
        Bank(w, "Second Bank", "F B1", "500")
        Assert.Equal("Bank no 2 of 2", w.lblBankNo.Text)
        Bank(w, "Second Bank", "sb2", "500")
        Assert.True(w.pan6LoginInfo.Visible)
        Passwords(w, "one", "two")

        Assert.True(w.pan6LoginInfo.Visible)
        Assert.Equal("", w.txtNewPass1.Text)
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
        w.btnNext.PerformClick()
        Bank(w, "First Bank", "FB", "100001")
        Passwords(w, "secret", "secret")

        Assert.True(w.pan8Connect.Visible)
        Assert.Contains("Error: " & Refusal, w.lblConnectDesc.Text)
        Assert.StartsWith("Error: " & Refusal, Messages.Single())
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
        Assert.Equal({"Access Denied", "Access Denied", "Access Denied"}, Messages)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is frmMain AndAlso f.Visible)

        OnShown("frmLogin", Sub(f) f.BeginInvoke(Sub()
                                                     Enter(f, "wrong") : Enter(f, "secret")
                                                 End Sub))
        Forms.frmLogin.ShowLogin()
        Assert.Equal(4, Messages.Count)
        Assert.True(Forms.frmMain.Visible)
        Forms.frmMain.Close()
    End Sub
End Class
