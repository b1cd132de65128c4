' Runs a first-start wizard of numbered pages, with one panel per page, and stores the user's
' contact details as a row in the UserContact table on ChequeDB. Navigation rests on three shared
' values, CurrentPage, PreviousPage and NextPage. The Next and Previous buttons shift these values
' and call ShowPage, which hides the page panels and then shows the panel for CurrentPage. Each
' panel's VisibleChanged handler validates its page while ShowPage is hiding it, after CurrentPage
' already holds the destination, so a handler can reset CurrentPage to keep the user on the page
' being left. Bank entries are staged in the shared BankDetails array, one row per bank, with
' CurrBank as a 1-based cursor into it.
Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    Private WithEvents barConnect As System.Windows.Forms.ProgressBar

    ''' <summary>
    ''' Both Finish and Cancel end in Close, so this releases the form's resources on either path.
    ''' </summary>
    Private Sub frmStart_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' StartType only takes values 1 to 3: Show() sets it to 1, while Show(5) leaves the earlier
    ''' value in place and still shows the form.
    ''' </summary>
    Public Overloads Sub Show(Optional ByVal StartTypeTemp As Integer = 1)
        If StartTypeTemp > 0 And StartTypeTemp < 4 Then
            StartType = StartTypeTemp
        End If
        MyBase.Show()
    End Sub

    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '=============Settings this settings form beginning and over ride of any old settings==========

        Dim strDummy As String = ""

        ' Each load restarts the wizard at page 1, whatever page a previous run reached.
        CurrentPage = 1
        strCoLogoDir = ""


        '============UserContact==============
        Dim rsData As New ADODB.Recordset
        rsData.Open("SELECT * FROM UserContact", ChequeDB, ADODB.CursorTypeEnum.adOpenStatic)
        ' With an empty table, a contact row is created at once from the current text box values,
        ' so that a CompID exists before the wizard continues.
        If rsData.EOF Then
            rsData.Close()
            Call CheckOldVersion()
            ChequeDB.BeginTrans()
            Dim cmdInsert As New ADODB.Command
            cmdInsert.ActiveConnection = ChequeDB
            ' The ? placeholders are positional, so the order of the array in the loop below must
            ' match this column list exactly.
            cmdInsert.CommandText = "INSERT INTO UserContact (FirstName, LastName, CoName, CoAddress1, CoAddress2, CoCity, CoState, CoPostcode, CoCountry, CoTel, CoFax, CoEmail, LogoDir) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            For Each strValue As String In New String() {txtFirstName.Text, txtLastName.Text, txtCoName.Text, txtCoAddress1.Text, txtCoAddress2.Text, txtCoCity.Text, txtCoState.Text, txtCoPostcode.Text, cboCoCountry.Text, txtCoTel.Text, txtCoFax.Text, txtCoEmail.Text, strCoLogoDir}
                ' The declared size is kept at 1 or more, because a zero size is not accepted for
                ' a variable-length ADO parameter: empty text gives size 1, and "Smith" gives size
                ' 5.
                cmdInsert.Parameters.Append(cmdInsert.CreateParameter(, ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(strValue)), strValue))
            Next
            cmdInsert.Execute()
            ChequeDB.CommitTrans()
            'get default compid
            rsData.Open("SELECT * FROM UserContact", ChequeDB, ADODB.CursorTypeEnum.adOpenStatic)
            ' The table was empty before this insert, so the first row read back is the new one,
            ' and its ID becomes CompID.
            CompID = rsData.Fields.Item("ID").Value
            rsData.Close()
        Else
            ' An existing row fills the contact fields; LogoDir is not read back, and strCoLogoDir
            ' stays as set above.
            txtFirstName.Text = rsData.Fields.Item("FirstName").Value
            txtLastName.Text = rsData.Fields.Item("LastName").Value
            txtCoName.Text = rsData.Fields.Item("CoName").Value
            txtCoAddress1.Text = rsData.Fields.Item("CoAddress1").Value
            txtCoAddress2.Text = rsData.Fields.Item("CoAddress2").Value
            txtCoCity.Text = rsData.Fields.Item("CoCity").Value
            txtCoState.Text = rsData.Fields.Item("CoState").Value
            txtCoPostcode.Text = rsData.Fields.Item("CoPostcode").Value
            cboCoCountry.Text = rsData.Fields.Item("CoCountry").Value
            txtCoTel.Text = rsData.Fields.Item("CoTel").Value
            txtCoFax.Text = rsData.Fields.Item("CoFax").Value
            txtCoEmail.Text = rsData.Fields.Item("CoEmail").Value

            ' When the table has several rows, CompID comes from the first row the query returns.
            CompID = rsData.Fields.Item("ID").Value
            rsData.Close()
        End If

        '================Bank Details=========================================
        'resets array
        CurrBank = 1
        ' Clears bank slots 0 to 19 in all five columns, laid out as SaveBank writes them: name,
        ' code, branch, account number and cheque number.
        For i As Integer = 0 To 19
            BankDetails(i, 0) = ""
            BankDetails(i, 1) = ""
            BankDetails(i, 2) = ""
            BankDetails(i, 3) = ""
            BankDetails(i, 4) = ""

        Next i

        rsData.Open("SELECT * FROM BankDetails", ChequeDB, ADODB.CursorTypeEnum.adOpenStatic)

        ' GotBankData only records whether any bank row exists; ShowPage uses it to skip the bank
        ' pages 4 and 5.
        If rsData.EOF Then
            GotBankData = False
        Else
            GotBankData = True

        End If
        rsData.Close()
        rsData = Nothing

        LoadPrivacyPolicy()
        ShowPage()
    End Sub
    Private Sub ShowPage()
        ' Hiding the panel that is currently visible fires its VisibleChanged handler; the Select
        ' below reads CurrentPage only after that handler has run, so a handler that resets
        ' CurrentPage decides which page appears.
        pan1Main.Visible = False
        pan2Privacy.Visible = False
        pan3CoDetails.Visible = False
        pan8Connect.Visible = False
        pan4NoBanks.Visible = False
        pan5BankDetails.Visible = False
        pan6LoginInfo.Visible = False
        panSerialNo.Visible = False

        Select Case CurrentPage
            Case 1 'Start
                pan1Main.Visible = True
                btnNext.Enabled = True
                btnPrevious.Enabled = False
                btnFinish.Enabled = False
                PreviousPage = 0
                NextPage = 2
                lblDescription.Text = "Welcome to the Getting Started Wizard"

            Case 2 'privacy policy
                pan2Privacy.Visible = True
                btnPrevious.Enabled = True
                Call CheckPrivacy()
                PreviousPage = 1
                NextPage = 3
                lblDescription.Text = "calriLix Privacy Policy"

            Case 3 'Company Details
                pan3CoDetails.Visible = True
                PreviousPage = 2
                NextPage = 4
                lblDescription.Text = "Enter Contact Information"

            Case 4 'number of banks
                ' NextPage is still 4 only when arriving forward from page 3. With banks on file
                ' the wizard jumps to page 6 and sets PreviousPage to 5, so that Previous from
                ' page 6 lands on page 5 below.
                If GotBankData = True And NextPage = 4 Then
                    PreviousPage = 5
                    CurrentPage = 6
                    Call ShowPage()
                Else
                    pan4NoBanks.Visible = True
                    PreviousPage = 3
                    NextPage = 5
                    lblDescription.Text = "Enter no of Current Accounts"
                End If
            Case 5 'bank information
                ' Going back from page 6 on that skipped path: PreviousPage is 5, so page 5
                ' forwards to page 3. NextPage is set to 4 so that a later Next from page 3 skips
                ' the bank pages again.
                If GotBankData = True And PreviousPage = 5 Then
                    NextPage = 4
                    CurrentPage = 3
                    Call ShowPage()
                Else

                    pan5BankDetails.Visible = True
                    PreviousPage = 4
                    NextPage = 6
                    lblDescription.Text = "Enter Bank's Information"
                End If

            Case 6 'login info
                pan6LoginInfo.Visible = True
                btnNext.Enabled = True
                PreviousPage = 5
                NextPage = 8
                lblDescription.Text = "Enter login Information"

            Case 7 'serial no

                panSerialNo.Visible = True
                PreviousPage = 5
                NextPage = 100
                lblDescription.Text = "Enter Serial Number"

            Case 8 'connect to calriLix 
                pan8Connect.Visible = True
                PreviousPage = 6
                NextPage = 100
                ' Both navigation buttons are disabled before SubmitRegistration runs, so the user
                ' cannot leave the page while the server is being contacted.
                btnPrevious.Enabled = False
                btnNext.Enabled = False
                lblDescription.Text = "Contacting calriLix Server"
                Call SubmitRegistration()

            Case 100 'finish
                panFinish.Visible = True
                btnNext.Enabled = False
                btnPrevious.Enabled = False
                btnCancel.Enabled = False
                btnFinish.Enabled = True
                lblDescription.Text = "Start using calriLix ezyCheque Lite Edition"

        End Select
    End Sub
    
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' The order matters: the current page becomes the back target before CurrentPage moves,
        ' and ShowPage then sees the new page.
        PreviousPage = CurrentPage
        CurrentPage = NextPage
        ShowPage()
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        ' This mirrors Next; the page being left becomes the forward target, so a page that
        ' redirects can tell which way the user came.
        NextPage = CurrentPage
        CurrentPage = PreviousPage
        Call ShowPage()
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        Me.Visible = False
        FirstTime = True
        ' The follow-on form opens only from page 100 or 99. It is the main form when pID is empty
        ' and the login otherwise; from any other page Finish just closes.
        If CurrentPage = 100 Or CurrentPage = 99 Then
            If pID = "" Then
                frmMain.Show()
            Else
                frmLogin.ShowLogin()
            End If
        End If

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()

    End Sub

    Private Sub btnSaveXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SaveFileXML.Title = "Saving calriLix Registration File"
        SaveFileXML.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        SaveFileXML.FileName = "calriLixReg.xml"
        SaveFileXML.Filter = "XML (*.xml)|*.xml"

        If SaveFileXML.ShowDialog() = Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    Private Sub txtBankCode_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBankCode.LostFocus
        ' This normalises the bank code before the duplicate check compares codes: " ab 12 "
        ' becomes "AB12".
        txtBankCode.Text = StrConv(txtBankCode.Text, VbStrConv.Uppercase)
        txtBankCode.Text = txtBankCode.Text.Replace(" ", String.Empty)
        txtBankCode.Text = txtBankCode.Text.Trim(" "c)
    End Sub

    Private Sub chkPrivacy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrivacy.CheckedChanged
        ' The privacy check runs both on entering page 2 and whenever the box changes.
        Call CheckPrivacy()
    End Sub
    Private Sub CheckSerial()
        ' Next is enabled only when both the name and the serial number hold text.
        If txtName.Text = "" Or txtSerialNo.Text = "" Then
            btnNext.Enabled = False
        Else
            btnNext.Enabled = True
        End If
    End Sub
    Private Sub pan1Main_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pan1Main.VisibleChanged

    End Sub
    Private Sub panPrivacy_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If pan2Privacy.Visible = False Then
            If CurrentPage = 3 Then
            End If
        End If
    End Sub
    Private Sub panLicKey_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub panCoDetails_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pan3CoDetails.VisibleChanged
        If pan3CoDetails.Visible = False Then
            If CurrentPage = 4 Then
                ' Both checks can fail and show two messages. Either failure sets CurrentPage back
                ' to 3, so ShowPage shows the company details again instead of page 4.
                If txtFirstName.Text = "" Or txtLastName.Text = "" Or txtCoName.Text = "" Or txtCoAddress1.Text = "" Or txtCoCity.Text = "" Or txtCoState.Text = "" Or txtCoPostcode.Text = "" Or cboCoCountry.Text = "" Then
                    MsgBox("You must complete your name, company name, and address' information to continue.", vbOKOnly + vbExclamation)
                    PreviousPage = 2
                    CurrentPage = 3
                End If
                If txtCoEmail.Text = "" Then
                    MsgBox("You must input a valid email to continue.", vbOKOnly + vbExclamation)
                    PreviousPage = 2
                    CurrentPage = 3
                End If
            End If
        Else
            ' The country list loads only the first time the page is shown, which keeps any entry
            ' already chosen.
            If cboCoCountry.Items.Count = 0 Then
                Call LoadCountryList()
            End If
            txtFirstName.Focus()

        End If
    End Sub

    Private Sub panConfirmInfo_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub panInputRegKey_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub panInputActivateKey_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub panNoBanks_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pan4NoBanks.VisibleChanged
        If pan4NoBanks.Visible = False Then
            If CurrentPage = 5 Then
                ' Moving forward to the bank page puts focus on the bank name of the first bank.
                BankDetailFocus = 0

            End If
        End If


    End Sub
    Private Sub panBankDetails_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pan5BankDetails.VisibleChanged
        If pan5BankDetails.Visible = False Then
            ' Previous was pressed on a bank page. The current entry is saved, then the cursor
            ' steps back one bank and page 5 is shown again; only from bank 1 does the wizard
            ' reach page 4.
            If CurrentPage = 4 Then
                SaveBank(CurrBank - 1)

                ' For example, on bank 2 of 3, Previous saves slot 1 and reloads slot 0 as bank 1.
                If CurrBank <> 1 Then
                    CurrBank = CurrBank - 1
                    CurrentPage = 5
                    PreviousPage = 4
                    BankDetailFocus = 0
                End If

            ElseIf CurrentPage = 6 Then
                ' The entry is saved before validation, so typed values survive when a check sends
                ' the user back to this page.
                SaveBank(CurrBank - 1)

                ' Each failure returns to page 5 and sets PreviousPage to 4, so page 5's redirect
                ' for existing bank data does not fire. BankDetailFocus picks the field to focus.
                If txtBankName.Text = "" Then
                    MsgBox("Bank name cannot left emtpy.", MsgBoxStyle.Exclamation)
                    CurrentPage = 5
                    PreviousPage = 4
                    BankDetailFocus = 0
                Else
                    If txtBankCode.Text = "" Then
                        MsgBox("Bank code cannot left emtpy.", MsgBoxStyle.Exclamation)
                        CurrentPage = 5
                        PreviousPage = 4
                        BankDetailFocus = 1
                    Else
                        If txtChequeNo.Text = "" Then
                            MsgBox("Cheque number cannot left emtpy.", MsgBoxStyle.Exclamation)
                            CurrentPage = 5
                            PreviousPage = 4
                            BankDetailFocus = 5
                        Else
                            ' Compares only with earlier banks: with CurrBank 3, slots 0 and 1 are
                            ' checked against slot 2. Exit Sub leaves CurrBank unchanged, so the
                            ' same bank is shown again.
                            For i As Integer = 0 To CurrBank - 2
                                If BankDetails(i, 1) = BankDetails(CurrBank - 1, 1) Then
                                    MsgBox("Bank Code already exist. Please re-type again.", MsgBoxStyle.Exclamation, "Duplication of Bank Code Error")
                                    CurrentPage = 5
                                    PreviousPage = 4
                                    BankDetailFocus = 1
                                    Exit Sub
                                End If
                            Next i
                            ' If more banks remain, the cursor advances and page 5 repeats. With 3
                            ' banks, Next on bank 1 shows "Bank no 2 of 3"; on bank 3 the wizard
                            ' goes on to page 6.
                            If CurrBank <> txtNoBanks.Value Then
                                CurrBank = CurrBank + 1
                                CurrentPage = 5
                                PreviousPage = 4
                                BankDetailFocus = 0
                            End If
                        End If
                    End If
                End If

            End If

        Else
            ' This also runs when a handler above resets the page to 5, since ShowPage makes the
            ' panel visible again. The slot for the new CurrBank is then loaded into the fields.
            lblBankNo.Text = "Bank no " & CurrBank.ToString() & " of " & txtNoBanks.Value.ToString()
            Call RetrieveBank(CurrBank - 1)
            ' Focus codes: 0 is the bank name, 1 the bank code, and 4 or 5 the cheque number; any
            ' other value leaves focus where it was.
            Select Case (BankDetailFocus)
                Case 0
                    txtBankName.Focus()

                Case 1
                    txtBankCode.Focus()

                Case 4, 5
                    txtChequeNo.Focus()

            End Select
        End If

    End Sub

    Private Sub panLoginInfo_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pan6LoginInfo.VisibleChanged
        If pan6LoginInfo.Visible = False Then
            If CurrentPage = 8 Then
                ' A password mismatch clears both boxes and keeps the user on page 6 instead of
                ' moving to the connection page.
                If txtNewPass1.Text <> txtNewPass2.Text Then
                    MsgBox("Password are not match. Please re-enter passsword.", MsgBoxStyle.Exclamation)
                    txtNewPass1.Text = ""
                    txtNewPass2.Text = ""
                    CurrentPage = 6
                    PreviousPage = 5
                End If
            End If
        Else
            txtNewPass1.Focus()

        End If

    End Sub

    Private Sub panInsertDongle_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If CurrentPage = 7 Then
            If DongleID = "FALSE" Then
                'unable to find the dongle. need to install again
                CurrentPage = 6
                PreviousPage = 5
            Else
                txtName.Text = DongleID
            End If
        End If


    End Sub
    Private Sub SaveBank(ByVal Index As Integer)
        ' Writes the fields into row Index in the column order that RetrieveBank reads back; Index
        ' is CurrBank minus 1.
        BankDetails(Index, 0) = txtBankName.Text
        BankDetails(Index, 1) = txtBankCode.Text
        BankDetails(Index, 2) = txtBranch.Text
        BankDetails(Index, 3) = txtAccNo.Text
        BankDetails(Index, 4) = txtChequeNo.Text
    End Sub
    Private Sub RetrieveBank(ByVal Index As Integer)
        ' Restores the fields from row Index; a slot never saved yields empty fields after the
        ' reset in Load.
        txtBankName.Text = BankDetails(Index, 0)
        txtBankCode.Text = BankDetails(Index, 1)
        txtBranch.Text = BankDetails(Index, 2)
        txtAccNo.Text = BankDetails(Index, 3)
        txtChequeNo.Text = BankDetails(Index, 4)
    End Sub

End Class
