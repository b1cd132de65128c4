Imports ADODB

''' <summary>
''' The main window: writes a cheque and opens every other screen. Its settings live under
''' HKCU RegAdd_Set.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Set from the chosen combo entry by cboBanks_SelectedIndexChanged. It stays empty until a
    ''' bank is chosen, and btnPrint_Click refuses to print while it is empty. OpenBank and
    ''' FinalizeCheque use it as the key into BankDetails.
    ''' </summary>
    Public BankCode As String = ""
    Public ChequeType As Integer = 1 '1 = normal, 2 = separation cheque (date only)
    Public DateFormat As String
    Public WordCase As String
    Public PayeeCase As Boolean
    Public PrintAmountWord As Boolean
    Public PrintPayee As Boolean
    Public chequeMeasurement As Integer '1 = cm, 2 = inches
    Public EnableChequeNo As Boolean
    Public ShowUpdate As Boolean
    Public ClearFields As Boolean
    Public AlertUser As Boolean
    Public ShowChequeImage As Boolean
    Public ShowGridLine As Boolean

    ''' <summary>
    ''' Loads pID from the first usersinfo row before the login check. If the check fails, the form
    ''' closes before any setting is read, so DateFormat stays Nothing and frmMain_FormClosed skips
    ''' saving.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As New Recordset
        rs.Open("SELECT * FROM usersinfo", ChequeDB, CursorTypeEnum.adOpenStatic)
        If Not rs.EOF Then pID = rs.Fields("pID").Value & ""
        rs.Close()

        If Not FirstTime AndAlso Not frmLogin.CheckAuthorization() Then
            Me.Close()
            Exit Sub
        End If

        ' CreateSubKey opens the key or makes it on first run, so on first run every GetValue
        ' falls back to its default. SaveSettings writes Booleans as strings ("True"/"False"),
        ' which CBool reads back, and writes integers as numbers, which CInt reads back.
        Dim key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(RegAdd_Set)
        DateFormat = key.GetValue("DateFormat", "d/M/yyyy")
        WordCase = key.GetValue("WordCase", "UPPER CASE")
        PayeeCase = CBool(key.GetValue("PayeeCase", False))
        PrintAmountWord = CBool(key.GetValue("PrintAmountWord", True))
        PrintPayee = CBool(key.GetValue("PrintPayee", True))
        chequeMeasurement = CInt(key.GetValue("chequeMeasurement", eMeasure.Centimeter))
        EnableChequeNo = CBool(key.GetValue("EnableChequeNo", False))
        ShowUpdate = CBool(key.GetValue("ShowUpdate", True))
        ClearFields = CBool(key.GetValue("ClearFields", True))
        AlertUser = CBool(key.GetValue("AlertUser", True))
        ShowChequeImage = CBool(key.GetValue("ShowChequeImage", True))
        ShowGridLine = CBool(key.GetValue("ShowGridLine", False))
        key.Close()

        ' Loading the banks selects one, which fills the cheque number through
        ' cboBanks_SelectedIndexChanged. SetEnable runs last because it saves the settings, so
        ' every value must already be loaded.
        LoadBanksComboBox()
        LoadRecipient()
        Retrieve_Co_Details()
        SetEnable()
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If DateFormat IsNot Nothing Then SaveSettings()
    End Sub

    Private Sub SaveSettings()
        Dim key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(RegAdd_Set)
        key.SetValue("DateFormat", DateFormat)
        key.SetValue("WordCase", WordCase)
        key.SetValue("PayeeCase", PayeeCase)
        key.SetValue("PrintAmountWord", PrintAmountWord)
        key.SetValue("PrintPayee", PrintPayee)
        key.SetValue("chequeMeasurement", chequeMeasurement)
        key.SetValue("EnableChequeNo", EnableChequeNo)
        key.SetValue("ShowUpdate", ShowUpdate)
        key.SetValue("ClearFields", ClearFields)
        key.SetValue("AlertUser", AlertUser)
        key.SetValue("ShowChequeImage", ShowChequeImage)
        key.SetValue("ShowGridLine", ShowGridLine)
        key.Close()
    End Sub

    ''' <summary>
    ''' Applies the options and keeps them. MScale follows the measurement, as the bank screens
    ''' divide by it.
    ''' </summary>
    Public Sub SetEnable()
        ' The two values are twips per centimetre and per inch. For example, the 11520 cheque
        ' width the tests store gives 8 inches, or about 20.3 cm.
        mGraphic.MScale = If(chequeMeasurement = eMeasure.Centimeter, 567, 1440)
        txtChequeNo.ReadOnly = Not EnableChequeNo
        dpDate.CustomFormat = DateFormat
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Lists the banks as "BankCode - BankName" in ID order, the order frmBankSetup uses, and keeps
    ''' the bank that was chosen.
    ''' </summary>
    Public Sub LoadBanksComboBox()
        ' The previous choice is put back by its text. If that entry is gone, for example because
        ' its bank was deleted, nothing matches and the first bank is chosen instead. With no
        ' banks, the index stays -1 and BankCode keeps its old value.
        Dim previous As String = cboBanks.Text
        Dim rs As New Recordset
        cboBanks.Items.Clear()
        rs.Open("SELECT * FROM BankDetails ORDER BY ID", ChequeDB, CursorTypeEnum.adOpenStatic)
        While Not rs.EOF
            cboBanks.Items.Add(rs.Fields("BankCode").Value & " - " & rs.Fields("BankName").Value)
            rs.MoveNext()
        End While
        rs.Close()
        cboBanks.Text = previous
        If cboBanks.SelectedIndex = -1 And cboBanks.Items.Count > 0 Then cboBanks.SelectedIndex = 0
    End Sub

    Private Sub cboBanks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBanks.SelectedIndexChanged
        BankCode = GetBankCode(cboBanks.Text)
        ' The bank is read with a parameter rather than pasted text. If no row matches, the cheque
        ' number and memo box keep their earlier state.
        Dim rs As Recordset = OpenBank()
        If Not rs.EOF Then
            txtChequeNo.Text = rs.Fields("ChequeRunNo").Value & ""
            txtMemo.Enabled = CBool(rs.Fields("PrintMemo").Value)
        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' The caller owns the open Recordset and must close it.
    ''' </summary>
    Private Function OpenBank() As Recordset
        Dim cmd As New Command
        cmd.ActiveConnection = ChequeDB
        cmd.CommandText = "SELECT * FROM BankDetails WHERE BankCode = ?"
        cmd.Parameters.Append(cmd.CreateParameter("BankCode", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, BankCode))
        Dim rs As New Recordset
        rs.Open(cmd)
        Return rs
    End Function

    Public Sub LoadRecipient()
        Dim rs As New Recordset
        ' The text typed in the box is kept, so reloading the list does not wipe a payee being
        ' entered.
        Dim typed As String = cboRecipient.Text
        cboRecipient.Items.Clear()
        rs.Open("SELECT Name FROM Recipients ORDER BY Name", ChequeDB, CursorTypeEnum.adOpenStatic)
        While Not rs.EOF
            cboRecipient.Items.Add(rs.Fields("Name").Value & "")
            rs.MoveNext()
        End While
        rs.Close()
        cboRecipient.Text = typed
    End Sub

    Public Sub Retrieve_Co_Details()
        Dim rs As New Recordset
        ' Only the first UserContact row is shown. With no rows, the label and logo are left as
        ' they were.
        rs.Open("SELECT * FROM UserContact", ChequeDB, CursorTypeEnum.adOpenStatic)
        If Not rs.EOF Then
            lblCoName.Text = rs.Fields("CoName").Value & ""
            picLogo.Image = Nothing
            ' The name sits after the logo, which InsertLogo widens to the logo's proportions.
            If mGraphic.InsertLogo(rs.Fields("LogoDir").Value & "", picLogo) Then lblCoName.Left = picLogo.Right + 12 Else lblCoName.Left = 120
        End If
        rs.Close()
    End Sub

    ' The amount keeps two decimals, as strConvert reads the last two digits as cents.
    Private Sub txtAmount_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Validated
        ' For example, "1234.5" becomes "1,234.50". Text that is not numeric is left unchanged.
        If IsNumeric(txtAmount.Text) Then txtAmount.Text = Format(CDbl(txtAmount.Text), "#,##0.00")
    End Sub

    Private Sub radioSeparation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioSeparation.CheckedChanged
        ChequeType = If(radioSeparation.Checked, 2, 1)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If BankCode = "" Then
            MsgBox("Please add a bank first.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If AlertUser And cboRecipient.Text.Trim = "" Then
            MsgBox("Pay To is empty.", MsgBoxStyle.Exclamation)
            cboRecipient.Focus()
            Exit Sub
        End If
        ' Calling the validator directly formats the amount even when the box never lost focus
        ' before the click. CheckUsage can still stop the print before the preview opens.
        txtAmount_Validated(sender, e)
        If Not CheckUsage() Then Exit Sub
        frmPrintPreview.ShowDialog()
    End Sub

    ''' <summary>
    ''' After a cheque printed: counts the print, moves the bank to its next cheque number with its
    ''' width kept, and adds a new payee to Recipients.
    ''' </summary>
    Public Sub FinalizeCheque()
        Dim usage As New TrialValidator
        usage.UpdateSingleUsage()

        ' Len is taken from the old text before it is replaced, so the old width is passed. For
        ' example, "000123" gives Val 123, then 124, passed with width 6.
        txtChequeNo.Text = AddZero_FixString(CStr(Val(txtChequeNo.Text) + 1), Len(txtChequeNo.Text))
        Dim cmd As New Command
        cmd.ActiveConnection = ChequeDB
        cmd.CommandText = "UPDATE BankDetails SET ChequeRunNo = ? WHERE BankCode = ?"
        cmd.Parameters.Append(cmd.CreateParameter("ChequeRunNo", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, txtChequeNo.Text))
        cmd.Parameters.Append(cmd.CreateParameter("BankCode", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, BankCode))
        ' The update runs inside its own transaction, committed at once, so the new number is
        ' stored before the payee is handled.
        ChequeDB.BeginTrans()
        cmd.Execute()
        ChequeDB.CommitTrans()

        Dim payee As String = cboRecipient.Text.Trim
        ' FindStringExact ignores case, so "acme" is not added when "ACME" is already listed. An
        ' empty payee is never stored.
        If payee <> "" And cboRecipient.FindStringExact(payee) = -1 Then
            Dim insert As New Command
            insert.ActiveConnection = ChequeDB
            insert.CommandText = "INSERT INTO Recipients (Name, StreetAddress, City, State, ZipCode, Country, TelNo, FaxNo, Email) VALUES (?, '', '', '', '', '', '', '', '')"
            insert.Parameters.Append(insert.CreateParameter("Name", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, payee))
            ChequeDB.BeginTrans()
            insert.Execute()
            ChequeDB.CommitTrans()
            ' Reloading shows the new name in the list, and LoadRecipient keeps the typed text, so
            ' the optional clearing below still sees it.
            LoadRecipient()
            If ShowUpdate Then frmAddRecipient.UpdateRecipient(payee)
        End If

        If ClearFields Then
            cboRecipient.Text = ""
            txtAmount.Text = ""
            txtMemo.Text = ""
        End If
        ' The settings are saved after every printed cheque, not only when the form closes.
        SaveSettings()
    End Sub

    Private Sub btnBankSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBankSetup.Click
        frmBankSetup.ShowDialog()
    End Sub

    Private Sub btnRecipients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecipients.Click
        frmViewRecipients.ShowDialog()
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        frmOptions.ShowDialog()
    End Sub

    Private Sub btnBuyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuyNow.Click
        frmOptions.BuyNowFromExternal()
    End Sub
End Class
