' Runs the options dialog: Load fills the date formats, cheque settings and the company contact
' row from the main form and the ChequeDB connection, and btnOK_Click writes them back. Logo edits
' are held in strCoLogoDirTemp while strCoLogoDir keeps the saved path, and only OK copies or
' deletes files and then stores the path in the same transaction as the contact details. CompID
' links Load to OK: zero makes OK insert a contact row, and any other value updates that row.
' Password changes and the order link take effect at once through their own buttons, and
' BuyNowFromExternal opens the dialog and starts the order through a timer.
Imports System.IO
Public Class frmOptions
    ''' <summary>
    ''' strCoLogoDir is the logo path stored in UserContact, and strCoLogoDirTemp is the user's
    ''' pending choice, which is empty after a delete; OK acts only when the two differ.
    ''' </summary>
    Private strCoLogoDir, strCoLogoDirTemp As String
    ''' <summary>
    ''' CompID is the ID of the UserContact row on screen, and it is joined into the UPDATE's WHERE
    ''' clause.
    ''' </summary>
    Private CompID, PVID As Long
    Private WarrantyType As String

    Private Sub frmOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form's controls and the loaded logo image as soon as the dialog is closed.
        Me.Dispose()
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        '' Load Navigation sections
        LBNav.Items.Add("General")
        LBNav.Items.Add("Write Cheque")
        ' This item lands at index 2 (General is 0, Write Cheque is 1), which is the index that
        ' BuyNow, the timer and the registry code select to show the company fields.
        LBNav.Items.Add("Company Details")
        LBNav.Items.Add("Password")
        LBNav.Items.Add("About")

        '' Load Date Format
        cboDateFormat.Items.Add("d/M/yyyy")
        cboDateFormat.Items.Add("d/M/yy")
        cboDateFormat.Items.Add("dd/MM/yy")
        cboDateFormat.Items.Add("M/d/yyyy")
        cboDateFormat.Items.Add("M/d/yy")
        cboDateFormat.Items.Add("MM/dd/yy")
        cboDateFormat.Items.Add("d-MMM-yy")
        cboDateFormat.Items.Add("dd-MMM-yy")
        cboDateFormat.Items.Add("dd-MMM-yyyy")
        cboDateFormat.Items.Add("d MMM yy")
        cboDateFormat.Items.Add("dd MMM yy")
        cboDateFormat.Items.Add("dd MMM yyyy")
        cboDateFormat.Items.Add("MMMM dd, yyyy")
        ' Shows the main form's current format; OK writes whatever text the box holds back to
        ' frmMain.DateFormat.
        cboDateFormat.Text = frmMain.DateFormat

        '' Load Cheque Measurement
        If frmMain.chequeMeasurement = eMeasure.Centimeter Then
            ' Any value other than Centimeter selects inches, so one radio button of the pair is
            ' always checked.
            Me.radioCM.Checked = True
        Else
            Me.radioInches.Checked = True
        End If

        '' Load Write Cheque
        chkEnableChequeNo.Checked = frmMain.EnableChequeNo
        ' These four check boxes mirror frmMain flags, and btnOK_Click writes them back in the
        ' same pairing.
        chkShowRecipientUpdate.Checked = frmMain.ShowUpdate
        chkClearFields.Checked = frmMain.ClearFields
        chkAlertUser.Checked = frmMain.AlertUser

        '' Load User's contact information
        Dim rsCoDetails As New ADODB.Recordset
        With rsCoDetails
            .Open("SELECT * FROM UserContact", General.ChequeDB, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            ' With no UserContact row, CompID keeps its default of 0, so OK inserts the row, and
            ' the logo paths stay empty.
            If .EOF Then
                '' If no data has been entered before and
                '' if contact record does not exists, no record set.
            Else
                CompID = .Fields("ID").Value
                Me.txtFirstName.Text = .Fields("FirstName").Value
                Me.txtLastName.Text = .Fields("LastName").Value
                Me.txtCoName.Text = .Fields("CoName").Value
                Me.txtCoAddress1.Text = .Fields("CoAddress1").Value
                Me.txtCoAddress2.Text = .Fields("CoAddress2").Value
                Me.txtCoCity.Text = .Fields("CoCity").Value
                Me.txtCoState.Text = .Fields("CoState").Value
                Me.txtCoPostcode.Text = .Fields("CoPostcode").Value
                Me.cboCoCountry.Text = .Fields("CoCountry").Value
                Me.txtCoTel.Text = .Fields("CoTel").Value
                Me.txtCoFax.Text = .Fields("CoFax").Value
                Me.txtCoEmail.Text = .Fields("CoEmail").Value
                Me.strCoLogoDir = .Fields("LogoDir").Value

                '' Insert company logo
                Me.lblNoLogo.Visible = Not InsertLogo(strCoLogoDir, picLogo)
                ' Because the pending path starts equal to the stored one, OK changes no logo file
                ' unless the user picks or deletes a logo.
                Me.strCoLogoDirTemp = Me.strCoLogoDir
            End If
            .Close()
        End With

        '' Load License Info
        Dim rsLicenseInfo As New ADODB.Recordset
        With rsLicenseInfo
            .Open("SELECT * FROM Register", General.ChequeDB, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            ' With no Register row, Load shows a message and closes the main form, and then
            ' carries on to the trial labels below.
            If .EOF Then
                MsgBox("Error", MsgBoxStyle.Exclamation)
                frmMain.Close()
            Else
                lblLicenseName.Text = .Fields("Name").Value
                lblLicenseSerial.Text = "License Key: " & .Fields("LCode").Value
            End If
            .Close()
        End With
        rsLicenseInfo = Nothing

        lblTitle.Text = Application.ProductName
        lblVersion.Text = "Trial Version " & Application.ProductVersion

        '' 0-15 days trial period
        If CachedResource >= 0 And CachedResource <= 15 Then
            lblLicenseName.Text = "Trial Version (" & CachedResource & " days left)"
        Else
            lblLicenseName.Text = "End of Trial Version. Please contact us to purchase."
        End If

        lblLicenseSerial.Text = ""
        ' Selecting index 0 raises LBNav_SelectedIndexChanged, which shows the General panel and
        ' hides the others.
        LBNav.SelectedIndex = 0
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handles a format typed into the box, which raises no SelectedIndexChanged. Format applies
    ''' the custom date pattern, so "dd-MMM-yyyy" shows a two-digit day, a short month name and a
    ''' four-digit year.
    ''' </summary>
    Private Sub cboDateFormat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDateFormat.LostFocus
        ' Display updated description of date formats into sample textbox.
        Me.lblDateFormatSample.Text = "Sample: " & Format(Today, cboDateFormat.Text)
    End Sub

    ''' <summary>
    ''' Runs when a listed format is picked, so the sample updates without leaving the box.
    ''' </summary>
    Private Sub cboDateFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDateFormat.SelectedIndexChanged
        ' Display updated description of date formats into sample textbox.
        Me.lblDateFormatSample.Text = "Sample: " & Format(Today, cboDateFormat.Text)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Cursor.Current = Cursors.WaitCursor

        '' Save cheque settings
        frmMain.EnableChequeNo = chkEnableChequeNo.Checked
        frmMain.ShowUpdate = chkShowRecipientUpdate.Checked
        frmMain.ClearFields = chkClearFields.Checked
        frmMain.AlertUser = chkAlertUser.Checked

        '' Save company logo
        If Me.strCoLogoDir <> Me.strCoLogoDirTemp Then
            If Me.strCoLogoDir <> "" Then
                If File.Exists(Me.strCoLogoDir) = True Then
                    File.Delete(Me.strCoLogoDir)
                End If
            End If

            ' An empty pending path means the logo was deleted, so the stored path is cleared and
            ' only the removal of the old file above takes effect.
            If Me.strCoLogoDirTemp <> "" Then
                Me.strCoLogoDir = Application.StartupPath & "\" & Path.GetFileName(Me.strCoLogoDirTemp)
                File.Copy(Me.strCoLogoDirTemp, Me.strCoLogoDir, True)
            Else
                Me.strCoLogoDir = ""
            End If
        End If

        '' Save company details
        General.ChequeDB.BeginTrans()
        ' A failed save rolls back at L0 and leaves the dialog open.
        On Error GoTo L0
        Dim cmdUpdate As New ADODB.Command
        cmdUpdate.ActiveConnection = General.ChequeDB
        ' The placeholders are positional, so the thirteen AddTextParameter calls below must
        ' follow the same column order for both this UPDATE and the INSERT. CompID is a Long, so
        ' joining it into the text adds only digits.
        cmdUpdate.CommandText = "UPDATE UserContact SET " & _
                        "FirstName = ?, LastName = ?, CoName = ?, CoAddress1 = ?, CoAddress2 = ?, " & _
                        "CoCity = ?, CoState = ?, CoPostcode = ?, CoCountry = ?, " & _
                        "CoTel = ?, CoFax = ?, CoEmail = ?, LogoDir = ? " & _
                        "WHERE ID = " & Me.CompID
        ' With no contact row yet (CompID 0) the details are inserted, with the same parameters.
        If Me.CompID = 0 Then cmdUpdate.CommandText = "INSERT INTO UserContact (FirstName, LastName, CoName, CoAddress1, CoAddress2, CoCity, CoState, CoPostcode, CoCountry, CoTel, CoFax, CoEmail, LogoDir) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        AddTextParameter(cmdUpdate, Me.txtFirstName.Text)
        AddTextParameter(cmdUpdate, Me.txtLastName.Text)
        AddTextParameter(cmdUpdate, Me.txtCoName.Text)
        AddTextParameter(cmdUpdate, Me.txtCoAddress1.Text)
        AddTextParameter(cmdUpdate, Me.txtCoAddress2.Text)
        AddTextParameter(cmdUpdate, Me.txtCoCity.Text)
        AddTextParameter(cmdUpdate, Me.txtCoState.Text)
        AddTextParameter(cmdUpdate, Me.txtCoPostcode.Text)
        AddTextParameter(cmdUpdate, Me.cboCoCountry.Text)
        AddTextParameter(cmdUpdate, Me.txtCoTel.Text)
        AddTextParameter(cmdUpdate, Me.txtCoFax.Text)
        AddTextParameter(cmdUpdate, Me.txtCoEmail.Text)
        AddTextParameter(cmdUpdate, Me.strCoLogoDir)
        ' Execute and CommitTrans both fall under On Error GoTo L0, so a failure in either one
        ' reaches the rollback.
        cmdUpdate.Execute()
        General.ChequeDB.CommitTrans()
        ' From here on, errors no longer go to L0, because there is no open transaction left to
        ' roll back.
        On Error GoTo 0

        ' Called only after the commit, so it runs once the details are saved.
        frmMain.Retrieve_Co_Details()

        frmMain.DateFormat = Me.cboDateFormat.Text
        ' mGraphic.MScale is set together with chequeMeasurement so the two stay in step; Load
        ' reads back only chequeMeasurement, to choose the radio button.
        If radioCM.Checked Then
            '' assign cheque measurement unit (mScale) as cm
            '' measurement unit : 1
            frmMain.chequeMeasurement = eMeasure.Centimeter
            mGraphic.MScale = 567
        Else
            '' assign cheque measurement unit (mScale) as inches
            '' measurement unit : 2
            frmMain.chequeMeasurement = eMeasure.Inch
            mGraphic.MScale = 1440
        End If

        ' Apply cheque settings
        frmMain.SetEnable()

        Cursor.Current = Cursors.Default
        Me.Close()
        ' Without this exit, the success path would fall into L0 and roll back a transaction that
        ' is already committed.
        Exit Sub
L0:
        General.ChequeDB.RollbackTrans()
        Cursor.Current = Cursors.Default
        ' Err still holds the number and description of the failing call, and the message shows
        ' both while the dialog stays open.
        MsgBox("Error #: " & Err.Number.ToString & ControlChars.NewLine & "Error Desc: " & Err.Description & ControlChars.NewLine & "Saving Company Details", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub AddTextParameter(ByVal cmd As ADODB.Command, ByVal value As String)
        ' If() turns Nothing into an empty string, so the Length below cannot fail.
        Dim text As String = If(value, "")
        ' Parameters are unnamed and bound by position. The size is the text length but never less
        ' than 1, so "Smith" gets size 5 and "" gets size 1 rather than 0.
        cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, text.Length), text))
    End Sub

    Private Sub LBNav_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBNav.SelectedIndexChanged
        '' Hide all sections
        Me.panGeneral.Visible = False
        Me.panWriteCheque.Visible = False
        Me.panCompanyDetails.Visible = False
        Me.panUser.Visible = False
        Me.panAbout.Visible = False
        Select Case Me.LBNav.Text
            Case "General"
                Me.panGeneral.Visible = True
            Case "Write Cheque"
                Me.panWriteCheque.Visible = True
            Case "Recipient"
            Case "Company Details"
                Me.panCompanyDetails.Visible = True
            Case "Password"
                Me.panUser.Visible = True
            Case "About"
                Me.panAbout.Visible = True
        End Select
    End Sub

    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' Resets only the measurement unit and the date format; the cheque check boxes and company
        ' fields are left as they are, and nothing is saved until OK.
        Me.radioCM.Checked = True
        Me.cboDateFormat.Text = "d/M/yyyy"
    End Sub

    Private Sub btnChangeLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeLogo.Click
        Dim regsAppStore As Microsoft.Win32.RegistryKey
        ' The key under HKEY_CURRENT_USER is opened for writing but never created; if it is
        ' missing, the picker starts in My Pictures and no folder is remembered.
        regsAppStore = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)
        Me.OpenFile.Title = "Change Company Logo"
        Me.OpenFile.Multiselect = False
        If regsAppStore Is Nothing Then
            Me.OpenFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        Else
            ' GetValue's second argument is the fallback used when the key exists but holds no
            ' LogoDir value.
            Me.OpenFile.InitialDirectory = CStr(regsAppStore.GetValue("LogoDir", My.Computer.FileSystem.SpecialDirectories.MyPictures))
        End If
        Me.OpenFile.FileName = ""
        Me.OpenFile.Filter = "All Images (*.bmp,*.gif,*.jpg,*.jpeg,*.png)|*.bmp;*.gif;*.jpg;*.jpeg;*.png"

        If Me.OpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            If File.Exists(Me.OpenFile.FileName) = True Then
                ' Only the pending path changes here; the file is copied into the application
                ' folder later, when OK is pressed.
                Me.strCoLogoDirTemp = OpenFile.FileName
                Me.lblNoLogo.Visible = Not InsertLogo(Me.strCoLogoDirTemp, Me.picLogo)
                If regsAppStore IsNot Nothing Then
                    ' Remembers the chosen file's folder, so the next picker opens there.
                    regsAppStore.SetValue("LogoDir", Path.GetDirectoryName(OpenFile.FileName))
                End If
            End If
        End If
        ' The key is closed on every path, including a cancelled picker.
        If regsAppStore IsNot Nothing Then regsAppStore.Close()
        regsAppStore = Nothing
    End Sub

    Private Sub btnDeleteLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteLogo.Click
        If MsgBox("Are you sure you want to delete company logo?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Clearing the pending path makes OK delete the stored logo file and save an empty
            ' LogoDir, while Cancel leaves both unchanged.
            Me.strCoLogoDirTemp = ""
            Me.picLogo.Image = Nothing
            Me.lblNoLogo.Visible = True
            Me.picLogo.Width = 54
        End If
    End Sub

    Private Sub btnChangePass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangePass.Click
        ' The checks run in order: the two new entries must match exactly, a blank password needs
        ' confirmation, and the old entry must equal General.pID before anything is written.
        If String.Compare(txtNewPass1.Text, txtNewPass2.Text) = 0 Then
            If txtNewPass1.Text = "" Then
                If MsgBox("Are you sure you want to save a blank password?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    txtNewPass1.Focus()
                    Exit Sub
                End If
            End If

            If txtOldPass.Text = General.pID Then
                ' ChangeNewPass returns 1 only after the commit, and all three boxes are cleared
                ' whatever the result.
                If ChangeNewPass(txtNewPass1.Text) = 1 Then
                    MsgBox("Password change successful.")
                Else
                    MsgBox("Password change fail.")
                End If
                txtOldPass.Text = ""
                txtNewPass1.Text = ""
                txtNewPass2.Text = ""
            Else
                MsgBox("Invalid user ID or password.", MsgBoxStyle.Exclamation)
                txtOldPass.Text = ""
                txtNewPass1.Text = ""
                txtNewPass2.Text = ""
                txtOldPass.Focus()
            End If
        Else
            MsgBox("New passwords are not match. Re-enter new password.", MsgBoxStyle.Exclamation)
            txtNewPass1.Text = ""
            txtNewPass2.Text = ""
            txtNewPass1.Focus()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub lnkEzyCheque_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEzyCheque.LinkClicked
        System.Diagnostics.Process.Start("http://www.cheque-vendor.example")
    End Sub

    ''' <summary>
    ''' Returns 1 on success and 0 on any error, which rolls the change back. General.pID changes
    ''' only after the commit succeeds.
    ''' </summary>
    Private Function ChangeNewPass(ByVal newPass As String) As Integer
        On Error GoTo L0
        Dim blnTrans As Boolean

        ' blnTrans records that BeginTrans succeeded, so L0 rolls back only an open transaction;
        ' if CommitTrans itself fails, the flag is still True and the rollback runs.
        ChequeDB.BeginTrans()
        blnTrans = True
        Dim cmdUpdate As New ADODB.Command
        cmdUpdate.ActiveConnection = General.ChequeDB
        ' Only the usersinfo row whose ID is 1 is updated.
        cmdUpdate.CommandText = "UPDATE usersinfo SET pID = ? WHERE ID = 1"
        AddTextParameter(cmdUpdate, newPass)
        cmdUpdate.Execute()
        ChequeDB.CommitTrans()
        blnTrans = False

        General.pID = newPass

        ChangeNewPass = 1
        Exit Function

L0:
        If blnTrans Then ChequeDB.RollbackTrans()
        ChangeNewPass = 0
    End Function

    Private Sub btnGenerateRegistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any runtime error, such as a failed file write or launch, jumps to L0 and only shows a
        ' message.
        On Error GoTo L0

        Dim strReg As String
        Dim RegFile As StreamWriter

        ' Company name and email are required; a blank one switches to the Company Details page
        ' and focuses that field.
        If txtCoName.Text = "" Then
            Me.LBNav.SelectedIndex = 2
            MsgBox("Please fill in Company Name.", MsgBoxStyle.Exclamation, Application.ProductName & " - Item Missing")
            txtCoName.Focus()
            Exit Sub
        End If

        If txtCoEmail.Text = "" Then
            Me.LBNav.SelectedIndex = 2
            MsgBox("Please fill in Company Email address.", MsgBoxStyle.Exclamation, Application.ProductName & " - Item Missing")
            txtCoEmail.Focus()
            Exit Sub
        End If

        strReg = "Registration Information for" & ControlChars.NewLine & _
                 Application.ProductName & ControlChars.NewLine & _
                 "Version " & Application.ProductVersion & ControlChars.NewLine & ControlChars.NewLine & _
                 "Company Name: " & txtCoName.Text & ControlChars.NewLine & _
                 "Address1: " & txtCoAddress1.Text & ControlChars.NewLine & _
                 "Tel No: " & txtCoTel.Text & ControlChars.NewLine & _
                 "Fax No: " & txtCoFax.Text & ControlChars.NewLine & _
                 "Email" & txtCoEmail.Text

        ' Create a new file     
        RegFile = File.CreateText(Application.StartupPath & "\registry.txt")
        ' Write file 
        RegFile.WriteLine(strReg)
        ' CreateText replaces any earlier registry.txt, and Close flushes it before Process.Start
        ' opens it with the program associated with .txt files.
        RegFile.Close()

        System.Diagnostics.Process.Start(Application.StartupPath & "\registry.txt")

        Exit Sub
L0:
        MsgBox("Error generating registry information", MsgBoxStyle.Exclamation, Application.CompanyName)
    End Sub

    Private Sub LinkContact_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkContact.LinkClicked
        Dim bp As New BannerTextReader
        ' Shows whatever text BannerTextReader.getBP returns.
        MsgBox(bp.getBP(), MsgBoxStyle.Information)
    End Sub

    Private Sub BuyNow()
        On Error GoTo L0
        Dim bp As New BannerTextReader
        ' These are the same required fields as in the registry code, and the page switch makes
        ' the focused box visible.
        If txtCoName.Text = "" Then
            Me.LBNav.SelectedIndex = 2
            MsgBox("Please fill in Company Name.", MsgBoxStyle.Exclamation, Application.ProductName & " - Item Missing")
            txtCoName.Focus()
            Exit Sub
        End If

        If txtCoEmail.Text = "" Then
            Me.LBNav.SelectedIndex = 2
            MsgBox("Please fill in Company Email address.", MsgBoxStyle.Exclamation, Application.ProductName & " - Item Missing")
            txtCoEmail.Focus()
            Exit Sub
        End If

        Dim hasher As New Md5Hasher
        Dim hardwareId As New HardwareFingerprint
        Dim fingerprint As New HardwareFingerprint
        ' Value is called with an empty string, and its result is sent as parameter b.
        Dim fingerprintValue As String = fingerprint.Value("")
        Dim orderDate As Date = Date.UtcNow.ToString()
        ' The order ID hashes a fixed prefix, the UTC date as "dyyyyM" (day and month without
        ' leading zeros, four-digit year), a fixed suffix and CachedID, so the ID changes from one
        ' UTC day to the next.
        Dim orderHash As String = hasher.Value("<ORDER_KEY_PREFIX>" & Date.UtcNow.ToString("dyyyyM") & "<ORDER_KEY_SUFFIX>" & CachedID)
        ' Contact fields pass through URLFriendly so their text cannot break the query string.
        ' Parameter p joins the OS version, the platform and the process bitness, where an
        ' IntPtr.Size of 8 gives "64 bits".
        Dim URL As String = "http://www.cheque-vendor.example/neworder.php?ID=" & orderHash & _
                                "&a=" & CachedID & _
                                "&b=" & fingerprintValue & _
                                "&c=" & Application.ProductName.ToString & _
                                "&d=" & URLFriendly(Me.txtFirstName.Text) & _
                                "&e=" & URLFriendly(Me.txtLastName.Text) & _
                                "&f=" & URLFriendly(Me.txtCoName.Text) & _
                                "&g=" & URLFriendly(Me.txtCoAddress1.Text) & _
                                "&h=" & URLFriendly(Me.txtCoAddress2.Text) & _
                                "&i=" & URLFriendly(Me.txtCoCity.Text) & _
                                "&j=" & URLFriendly(Me.txtCoState.Text) & _
                                "&k=" & URLFriendly(Me.txtCoPostcode.Text) & _
                                "&l=" & URLFriendly(Me.cboCoCountry.Text) & _
                                "&m=" & URLFriendly(Me.txtCoTel.Text) & _
                                "&n=" & URLFriendly(Me.txtCoFax.Text) & _
                                "&o=" & URLFriendly(Me.txtCoEmail.Text) & _
                                "&p=" & URLFriendly(Environment.OSVersion.VersionString & " " & _
                                Environment.OSVersion.Platform & " " & _
                                (IntPtr.Size * 8).ToString & " bits") & _
                                "&w=" & URLFriendly(bp.getBPName()) & _
                                "&x=" & orderDate.ToString

        ' Process.Start with a URL opens it in the default browser, and a failure here reaches L0.
        System.Diagnostics.Process.Start(URL)
        Exit Sub
L0:
        MsgBox("Error #: " & Err.Number.ToString & ControlChars.NewLine & _
                "Error Desc: " & Err.Description & _
                ControlChars.NewLine & "Buy Now")
    End Sub

    Public Sub BuyNowFromExternal()
        ' The timer is started before ShowDialog because ShowDialog blocks until the dialog
        ' closes; the timer's first tick fires while the modal form is running.
        BuyNowTimer.Start()
        Me.ShowDialog()
    End Sub

    Private Function URLFriendly(ByVal strText As String) As String
        Dim strFinal As String
        strFinal = strText
        ' "%" is replaced first so that the escapes added below are not escaped again: "A&B 5%"
        ' becomes "A&B 5%25" and then "A%26B 5%25". Other characters, spaces included, pass
        ' through unchanged.
        strFinal = strFinal.Replace("%", "%25")
        strFinal = strFinal.Replace("+", "%2B")
        strFinal = strFinal.Replace("/", "%2F")
        strFinal = strFinal.Replace("?", "%3F")
        strFinal = strFinal.Replace("#", "%23")
        strFinal = strFinal.Replace("&", "%26")

        URLFriendly = strFinal
    End Function
    Private Sub BuyNowTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuyNowTimer.Tick
        ' Stopping first makes the order run once for each call to BuyNowFromExternal.
        BuyNowTimer.Stop()
        Me.LBNav.SelectedIndex = 2
        BuyNow()
    End Sub

End Class
