''' <summary>
''' The options dialog opened from the main window: settings, company details and logo, password.
''' </summary>
Public Class OptionsTests
    ''' <summary>A database with the wizard's rows (the contact row only if contact), and the main window shown on it.</summary>
    Private Shared Sub ShowMain(Optional ByVal contact As Boolean = True)
        ' With contact False, UserContact stays empty, which the first-save test needs; Register
        ' and usersinfo rows are always inserted, with 'old' as the password.
        FreshDb()
        If contact Then Sql("INSERT INTO UserContact (FirstName, LastName, CoName, CoAddress1, CoAddress2, CoCity, CoState, CoPostcode, CoCountry, CoTel, CoFax, CoEmail, LogoDir) VALUES ('Ann', 'Lee', 'Old Co', '1 Road', '', 'Town', '', '', '', '555', '', '', '')")
        Sql("INSERT INTO Register (Name, Code) VALUES ('Old Co', 'x')")
        Sql("INSERT INTO usersinfo (pID) VALUES ('old')")
        General.FirstTime = True
        Forms.frmMain.Show()
    End Sub

    Private Shared Sub WithOptions(ByVal act As Action(Of frmOptions))
        ' The handler is registered before btnOptions is clicked, since that click opens
        ' frmOptions.
        Later("frmOptions", Sub(f) act(DirectCast(f, frmOptions)))
        Forms.frmMain.btnOptions.PerformClick()
    End Sub

    <Fact>
    Public Sub OkKeepsSettingsCompanyDetailsAndLogoAfterARestart()
        ShowMain()
        ' A fresh temp folder holds a 120 by 40 logo, giving the 3:1 ratio the layout check relies
        ' on and a known name for its copy.
        Dim logo As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "logo.png")
        Using bmp As New Drawing.Bitmap(120, 40)
            bmp.Save(logo, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The logo dialog opens in the folder kept from the last pick.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(General.RegAdd_Set).SetValue("LogoDir", Path.GetDirectoryName(logo))
        Dim sample As String = Nothing
        WithOptions(Sub(o)
                        o.cboDateFormat.SelectedItem = "dd-MMM-yyyy"
                        ' The sample label is read right after the format changes, so it must
                        ' already show today in dd-MMM-yyyy.
                        sample = o.lblDateFormatSample.Text
                        o.radioInches.Checked = True
                        o.chkEnableChequeNo.Checked = True
                        o.chkShowRecipientUpdate.Checked = False
                        o.chkClearFields.Checked = False
                        o.chkAlertUser.Checked = False
                        o.txtCoName.Text = "Wizco Holdings & Sons"
                        o.txtCoEmail.Text = "new@co"
                        ' The file choice is prepared before the click that opens the logo dialog.
                        ChooseFile("logo.png")
                        ' The Company Details page is selected before its logo button is pressed.
                        o.LBNav.SelectedItem = "Company Details"
                        o.btnChangeLogo.PerformClick()
                        o.btnOK.PerformClick()
                    End Sub)

        ' The logo is expected to be copied beside the exe under its own file name, with LogoDir
        ' holding that copy's path.
        Dim copied As String = Path.Combine(Application.StartupPath, Path.GetFileName(logo))
        Assert.Equal("Sample: " & Format(Today, "dd-MMM-yyyy"), sample)
        Assert.Equal("Wizco Holdings & Sons", Scalar("SELECT CoName FROM UserContact"))
        Assert.Equal("new@co", Scalar("SELECT CoEmail FROM UserContact"))
        Assert.Equal("Ann", Scalar("SELECT FirstName FROM UserContact"))
        Assert.Equal(copied, CStr(Scalar("SELECT LogoDir FROM UserContact")).Replace("\", "/"))
        Assert.True(File.Exists(copied))
        Assert.Equal("Wizco Holdings & Sons", Forms.frmMain.lblCoName.Text)
        Assert.NotNull(Forms.frmMain.picLogo.Image)
        ' A 3:1 logo is 162 wide; the name starts after it.
        Assert.True(Forms.frmMain.lblCoName.Left > Forms.frmMain.picLogo.Right)

        Forms.frmMain.Close()
        Forms.frmMain.Show()
        Dim m As frmMain = Forms.frmMain
        ' After the restart, the values read in order are the date format, 2 for the inch setting
        ' picked by radioInches, and the four checkboxes as they were set.
        Assert.Equal("dd-MMM-yyyy 2 True False False False", String.Join(" ", m.DateFormat, m.chequeMeasurement, m.EnableChequeNo, m.ShowUpdate, m.ClearFields, m.AlertUser))
        Assert.Equal(1440, mGraphic.MScale)
        ' EnableChequeNo makes the cheque number editable after the restart.
        Assert.False(m.txtChequeNo.ReadOnly)

        ' Deleting the logo removes the copy beside the exe and empties LogoDir.
        WithOptions(Sub(o)
                        o.LBNav.SelectedItem = "Company Details"
                        ' The Yes answer is queued for the delete confirmation.
                        Answer(DialogResult.Yes)
                        o.btnDeleteLogo.PerformClick()
                        o.btnOK.PerformClick()
                    End Sub)
        Assert.Equal("", Scalar("SELECT LogoDir FROM UserContact"))
        Assert.False(File.Exists(copied))
        Assert.Null(Forms.frmMain.picLogo.Image)
        ' With no logo, the company name returns to its leftmost place, 120.
        Assert.Equal(120, Forms.frmMain.lblCoName.Left)
    End Sub

    <Fact>
    Public Sub OkSavesTheCompanyDetailsWhenNoneWereSavedBefore()
        ' No UserContact row exists, so OK has to create one instead of updating it.
        ShowMain(False)
        WithOptions(Sub(o)
                        o.txtCoName.Text = "First Co"
                        o.btnOK.PerformClick()
                    End Sub)

        Assert.Equal("First Co", Scalar("SELECT CoName FROM UserContact"))
        Assert.Equal("First Co", Forms.frmMain.lblCoName.Text)
    End Sub

    <Fact>
    Public Sub PasswordNeedsTheOldOneAndTwoMatchingNewOnes()
        ShowMain()
        ' The database refuses the password "bad"; the change after it lasts past a new start.
        Refuse("UPDATE", "usersinfo", "NEW.pID = 'bad'")
        Dim tries As New List(Of String)
        WithOptions(Sub(o)
                        o.LBNav.SelectedItem = "Password"
                        ' Five tries in order: a wrong old password, new passwords that differ
                        ' only in case, a blank new password, one the database refuses, and a
                        ' valid change; each is expected to give one message.
                        For Each t As String() In {({"wrong", "new", "new"}), ({"old", "new", "New"}), ({"old", "", ""}), ({"old", "bad", "bad"}), ({"old", "new", "new"})}
                            ' Only the blank try gets an answer, No, so the blank password is not
                            ' saved.
                            If t(1) = "" Then Answer(DialogResult.No)
                            o.txtOldPass.Text = t(0)
                            o.txtNewPass1.Text = t(1)
                            o.txtNewPass2.Text = t(2)
                            o.btnChangePass.PerformClick()
                            ' Both the stored pID and General.pID are recorded, so a failed try
                            ' must leave both at 'old'.
                            tries.Add(Scalar("SELECT pID FROM usersinfo") & " " & General.pID)
                        Next
                        ' Cancel closes the dialog without undoing the change, which Reopen later
                        ' finds in the table.
                        o.btnCancel.PerformClick()
                    End Sub)

        Assert.Equal({"old old", "old old", "old old", "old old", "new new"}, tries)
        Assert.Equal({"Invalid user ID or password.", "New passwords are not match. Re-enter new password.",
                      "Are you sure you want to save a blank password?", "Password change fail.", "Password change successful."}, Messages)
        Reopen()
        Assert.Equal("new", Scalar("SELECT pID FROM usersinfo"))
    End Sub

    <Fact>
    Public Sub BuyNowWantsTheCompanyEmailFirst()
        ShowMain()
        Dim shown As String = Nothing
        ' OK is queued for the prompt the click raises, since the seeded contact row has an empty
        ' CoEmail.
        Answer(DialogResult.OK)
        ' The handler records which navigation page frmOptions opens on, then closes the form.
        OnShown("frmOptions", Sub(f)
                                  shown = DirectCast(f, frmOptions).LBNav.Text
                                  f.Close()
                              End Sub)
        Forms.frmMain.btnBuyNow.PerformClick()

        Assert.Equal("Company Details", shown)
        Assert.Equal({"Please fill in Company Email address."}, Messages)
    End Sub
End Class
