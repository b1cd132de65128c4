Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the user's contact details, then writes the startup data in a fixed order: bank rows,
    ''' the usersinfo row, a single Register row and finally the trial code and registry value. Any
    ''' runtime error jumps straight to ErrHandler, so the steps after the failing one are not run.
    ''' In the shown code it is called only from SubmitRegistration, after newTrialCode has been set
    ''' from the server reply.
    ''' </summary>
    Private Sub CreateDatabase()
        On Error GoTo ErrHandler
        ' The wait cursor is restored near the end of the normal path, just before Exit Sub.
        Cursor.Current = Cursors.WaitCursor

        Dim rsX As New ADODB.Recordset

        ' SaveUserContact runs before any database row is written.
        SaveUserContact()

        Dim x As Integer

        ' Bank rows are inserted only when GotBankData is False.
        If GotBankData = False Then
            ' The loop runs from 0 to the spinner value minus one, so a value of 3 inserts rows
            ' for x = 0, 1 and 2. A value of 0 gives 0 To -1, which inserts nothing.
            For x = 0 To CInt(txtNoBanks.Value - 1)
                'Insert the banks
                ChequeDB.BeginTrans()
                ' Only five columns are bound; the doubled quotes are VB escapes that place SQL
                ' string literals, and every other layout column gets a literal default. The
                ' placeholders are filled in argument order, BankName, BankCode, AccNo, Branch,
                ' ChequeRunNo. That order takes BankDetails columns 0, 1, 3, 2, 4, so column 3
                ' goes to AccNo and column 2 goes to Branch.
                ExecuteWithParameters("INSERT INTO BankDetails (BankName, BankCode, AccNo, Branch, BankAdd, ChequeRunNo, Notes, AmountLanguage, ChequeImgPath, PrinterName, Orientation, ChequeWidth, ChequeHeight, ChequeTop, ChequeLeft, DateType, DateLeft, DateTop, DateWidth, DateFont, DateFontSize, DateFontStyle, RecipientLeft, RecipientTop, RecipientWidth, RecipientFont, RecipientFontSize, RecipientFontStyle, AmountLeft, AmountTop, AmountWidth, AmountFont, AmountFontsize, AmountFontStyle, Word1Left, Word1Top, Word1Width, Word1Font, Word1FontSize, Word1FontStyle, Word2Left, Word2Top, Word2Width, Word2Font, Word2FontSize, Word2FontStyle, SDateD1Left, SDateD1Top, SDateD1Width, SDateD2Left, SDateD2Top, SDateD2Width, SDateM1Left, SDateM1Top, SDateM1Width, SDateM2Left, SDateM2Top, SDateM2Width, SDateY1Left, SDateY1Top, SDateY1Width, SDateY2Left, SDateY2Top, SDateY2Width, SDateY3Left, SDateY3Top, SDateY3Width, SDateY4Left, SDateY4Top, SDateY4Width, SDateFont, SDateFontSize, SDateFontStyle, PrintMemo, MemoLeft, MemoTop, MemoWidth, MemoFont, MemoFontSize, MemoFontStyle, SecureStyle, SecureChar, PrinterPaperSource, PrinterPaperSize) VALUES (" & _
                               "?, ?, ?, ?, """", ?, """", ""English"", """", ""[Default]"", 1, 11520, 5760, 0, 0, 0, 6360, 360, 1575, ""Arial"", 9, 0, 600, 1440, 4695, ""Arial"", 9, 0, 6240, 1800, 1695, ""Arial"", 9, 0, 720, 1920, 5295, ""Arial"", 9, 0, 240, 2400, 5655, ""Arial"", 9, 0, 6360, 360, 255, 6600, 360, 305, 6935, 360, 305, 7240, 360, 305, 7545, 360, 305, 7850, 360, 305, 8155, 360, 305, 8460, 360, 305, ""Arial"", 9, 0, FALSE, 240, 2880, 5655, ""Arial"", 9, 0, 0, ""*"", """", ""A4"")", _
                               BankDetails(x, 0), _
                               BankDetails(x, 1), _
                               BankDetails(x, 3), _
                               BankDetails(x, 2), _
                               BankDetails(x, 4))
                ' Each bank row is committed on its own, so banks inserted before a failing row
                ' stay in the table.
                ChequeDB.CommitTrans()
            Next
        End If


        ' pID is assigned here from the new-password box and is then written to usersinfo below.
        pID = txtNewPass1.Text

        'Save the prod id into the usersinfo table
        With rsX
            ' The static recordset is only used to see whether usersinfo has any row and to read
            ' the ID of the first one.
            .Open("SELECT * FROM usersinfo", ChequeDB, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

            ' An empty table gets a new row. Otherwise only the row whose ID matches the first
            ' record is updated. That ID value is put into the SQL text, while pID is bound as a
            ' parameter.
            If .EOF = True Then
                'None exists
                ChequeDB.BeginTrans()
                ExecuteWithParameters("INSERT INTO usersinfo (pID) VALUES (?)", pID)
                ChequeDB.CommitTrans()
            Else
                'There's some existing
                ChequeDB.BeginTrans()
                ExecuteWithParameters("UPDATE usersinfo SET pID = ? WHERE ID = " & .Fields("ID").Value, pID)
                ChequeDB.CommitTrans()
            End If

            ' The recordset is closed only after its ID has been used in the UPDATE.
            .Close()
        End With

        'Empty the register table
        ChequeDB.BeginTrans()
        ' Removes every Register row with a positive ID, so the insert that follows leaves the
        ' table holding just the new registration.
        ChequeDB.Execute("DELETE FROM Register WHERE ID > 0")
        ChequeDB.CommitTrans()

        'Register
        ChequeDB.BeginTrans()
        'Insert the registration record
        ExecuteWithParameters("INSERT INTO Register (Name, Code, LCode, RCode, RDate, HCode) VALUES (?, ?, '', '', NOW(), '')", txtCoName.Text, newTrialCode)
        ' The row just inserted takes Name from the company-name box and Code from newTrialCode,
        ' with LCode, RCode and HCode left empty. RDate comes from the database's NOW() rather
        ' than from the program's clock.
        ChequeDB.CommitTrans()

        ' The TrialValidator receives the same newTrialCode that was stored in Register.
        ' setTrialCode is called before storeRegistry.
        Dim mysW As New TrialValidator

        'Save the trial code
        mysW.setTrialCode(newTrialCode)

        'Save the register info
        mysW.storeRegistry()

        'Set the app edition in the registry
        Dim sKey As Microsoft.Win32.RegistryKey
        ' Opens the key under HKEY_LOCAL_MACHINE with write access. OpenSubKey returns Nothing if
        ' the key is absent. A permission failure raises an error, which On Error sends to
        ' ErrHandler.
        sKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2", True)

        ' When the key does not exist, no value is written and no error is raised.
        If sKey IsNot Nothing Then
            'This is the trial version
            sKey.SetValue("App", 0)
        End If

        Cursor.Current = Cursors.Default
        ' Exit Sub keeps the normal path from falling into the error handler.
        Exit Sub
ErrHandler:
        ' The message shows only Err.Number together with a fixed description, not
        ' Err.Description.
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: Creating Database.", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Runs a SQL statement on ChequeDB with one positional parameter for each value, appended in
    ''' argument order. The number and order of values must match the ? placeholders. It neither
    ''' begins nor commits a transaction, so the caller's BeginTrans/CommitTrans pair decides what
    ''' is kept.
    ''' </summary>
    Private Sub ExecuteWithParameters(ByVal sql As String, ByVal ParamArray values() As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = ChequeDB
        cmd.CommandText = sql
        For Each value As String In values
            ' Concatenating with an empty string turns Nothing into an empty string, so .Length
            ' below cannot fail on a missing value.
            Dim text As String = value & ""
            ' Each value is sent as an input wide-character string sized to its length. An empty
            ' value still gets size 1 through Math.Max, so "abc" gives 3 and "" gives 1.
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, text.Length), text))
        Next
        ' The command runs inside whatever transaction the caller has open on ChequeDB.
        cmd.Execute()
    End Sub

    ''' <summary>
    ''' Every edit to the name re-runs CheckSerial.
    ''' </summary>
    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        CheckSerial()
    End Sub

    ''' <summary>
    ''' Every edit to the serial number re-runs CheckSerial as well.
    ''' </summary>
    Private Sub txtSerialNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerialNo.TextChanged
        CheckSerial()
    End Sub

    ''' <summary>
    ''' Next is enabled exactly when the privacy box is ticked, and disabled otherwise.
    ''' </summary>
    Private Sub CheckPrivacy()
        If chkPrivacy.Checked = True Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub LoadPrivacyPolicy()
        ' Loads PrivacyPolicy.rtf from the application's startup folder as rich text. A file that
        ' is not in RTF format makes LoadFile throw.
        richTxtPrivacy.LoadFile(Application.StartupPath & "\PrivacyPolicy.rtf", RichTextBoxStreamType.RichText)
    End Sub

    ''' <summary>
    ''' Appends the fixed country names in alphabetical order. Items.Add does not clear the list
    ''' first, so each further call adds the whole list again. The chosen text is later sent as
    ''' field l of the registration request.
    ''' </summary>
    Private Sub LoadCountryList()
        cboCoCountry.Items.Add("Afghanistan")
        cboCoCountry.Items.Add("Aland")
        cboCoCountry.Items.Add("Albania")
        cboCoCountry.Items.Add("Algeria")
        cboCoCountry.Items.Add("American Samoa")
        cboCoCountry.Items.Add("Andorra")
        cboCoCountry.Items.Add("Angola")
        cboCoCountry.Items.Add("Anguilla")
        cboCoCountry.Items.Add("Antarctica")
        cboCoCountry.Items.Add("Antigua")
        cboCoCountry.Items.Add("Argentina")
        cboCoCountry.Items.Add("Armenia")
        cboCoCountry.Items.Add("Aruba")
        cboCoCountry.Items.Add("Ascension")
        cboCoCountry.Items.Add("Australia")
        cboCoCountry.Items.Add("Austria")
        cboCoCountry.Items.Add("Azerbaijan")
        cboCoCountry.Items.Add("Bahamas, The")
        cboCoCountry.Items.Add("Bahrain")
        cboCoCountry.Items.Add("Baker Island")
        cboCoCountry.Items.Add("Bangladesh")
        cboCoCountry.Items.Add("Barbados")
        cboCoCountry.Items.Add("Belarus")
        cboCoCountry.Items.Add("Belgium")
        cboCoCountry.Items.Add("Belize")
        cboCoCountry.Items.Add("Benin")
        cboCoCountry.Items.Add("Bermuda")
        cboCoCountry.Items.Add("Bhutan")
        cboCoCountry.Items.Add("Bolivia")
        cboCoCountry.Items.Add("Bosnia")
        cboCoCountry.Items.Add("Botswana")
        cboCoCountry.Items.Add("Bouvet Island")
        cboCoCountry.Items.Add("Brazil")
        cboCoCountry.Items.Add("British Indian Ocean Territory")
        cboCoCountry.Items.Add("British Virgin Islands")
        cboCoCountry.Items.Add("Brunei")
        cboCoCountry.Items.Add("Bulgaria")
        cboCoCountry.Items.Add("Burkina Faso")
        cboCoCountry.Items.Add("Burundi")
        cboCoCountry.Items.Add("Cambodia")
        cboCoCountry.Items.Add("Cameroon")
        cboCoCountry.Items.Add("Canada")
        cboCoCountry.Items.Add("Cape Verde")
        cboCoCountry.Items.Add("Cayman Islands")
        cboCoCountry.Items.Add("Central African Republic")
        cboCoCountry.Items.Add("Chad")
        cboCoCountry.Items.Add("Chile")
        cboCoCountry.Items.Add("China, People's Republic of")
        cboCoCountry.Items.Add("Christmas Island")
        cboCoCountry.Items.Add("Cocos Islands")
        cboCoCountry.Items.Add("Colombia")
        cboCoCountry.Items.Add("Comoros")
        cboCoCountry.Items.Add("Congo – Brazzaville")
        cboCoCountry.Items.Add("Congo – Kinshasa")
        cboCoCountry.Items.Add("Cook Islands")
        cboCoCountry.Items.Add("Costa Rica")
        cboCoCountry.Items.Add("Croatia")
        cboCoCountry.Items.Add("Cuba")
        cboCoCountry.Items.Add("Cyprus")
        cboCoCountry.Items.Add("Czech Republic")
        cboCoCountry.Items.Add("Denmark")
        cboCoCountry.Items.Add("Djibouti")
        cboCoCountry.Items.Add("Dominica")
        cboCoCountry.Items.Add("Dominican Republic")
        cboCoCountry.Items.Add("East Timor")
        cboCoCountry.Items.Add("Ecuador")
        cboCoCountry.Items.Add("Egypt")
        cboCoCountry.Items.Add("El Salvador")
        cboCoCountry.Items.Add("Equatorial Guinea")
        cboCoCountry.Items.Add("Eritrea")
        cboCoCountry.Items.Add("Estonia")
        cboCoCountry.Items.Add("Ethiopia")
        cboCoCountry.Items.Add("Falkland Islands")
        cboCoCountry.Items.Add("Faroe Islands")
        cboCoCountry.Items.Add("Fiji")
        cboCoCountry.Items.Add("Finland")
        cboCoCountry.Items.Add("France")
        cboCoCountry.Items.Add("French Guiana")
        cboCoCountry.Items.Add("French Polynesia")
        cboCoCountry.Items.Add("French Southern")
        cboCoCountry.Items.Add("Gabon")
        cboCoCountry.Items.Add("Gambia, The")
        cboCoCountry.Items.Add("Georgia")
        cboCoCountry.Items.Add("Germany")
        cboCoCountry.Items.Add("Ghana")
        cboCoCountry.Items.Add("Gibraltar")
        cboCoCountry.Items.Add("Greece")
        cboCoCountry.Items.Add("Greenland")
        cboCoCountry.Items.Add("Grenada")
        cboCoCountry.Items.Add("Guam")
        cboCoCountry.Items.Add("Guatemala")
        cboCoCountry.Items.Add("Guernsey")
        cboCoCountry.Items.Add("Guinea")
        cboCoCountry.Items.Add("Guinea-Bissau")
        cboCoCountry.Items.Add("Guyana")
        cboCoCountry.Items.Add("Haiti")
        cboCoCountry.Items.Add("Heard Island")
        cboCoCountry.Items.Add("Honduras")
        cboCoCountry.Items.Add("Hong Kong")
        cboCoCountry.Items.Add("Hungary")
        cboCoCountry.Items.Add("Iceland")
        cboCoCountry.Items.Add("India")
        cboCoCountry.Items.Add("Indonesia")
        cboCoCountry.Items.Add("Iran")
        cboCoCountry.Items.Add("Iraq")
        cboCoCountry.Items.Add("Ireland")
        cboCoCountry.Items.Add("Isle of Man")
        cboCoCountry.Items.Add("Israel")
        cboCoCountry.Items.Add("Italy")
        cboCoCountry.Items.Add("Ivory Coast")
        cboCoCountry.Items.Add("Jamaica")
        cboCoCountry.Items.Add("Japan")
        cboCoCountry.Items.Add("Jersey")
        cboCoCountry.Items.Add("Jordan")
        cboCoCountry.Items.Add("Kazakhstan")
        cboCoCountry.Items.Add("Kenya")
        cboCoCountry.Items.Add("Kiribati")
        cboCoCountry.Items.Add("Kosovo")
        cboCoCountry.Items.Add("Kuwait")
        cboCoCountry.Items.Add("Kyrgyzstan")
        cboCoCountry.Items.Add("Laos")
        cboCoCountry.Items.Add("Latvia")
        cboCoCountry.Items.Add("Lebanon")
        cboCoCountry.Items.Add("Lesotho")
        cboCoCountry.Items.Add("Liberia")
        cboCoCountry.Items.Add("Libya")
        cboCoCountry.Items.Add("Liechtenstein")
        cboCoCountry.Items.Add("Lithuania")
        cboCoCountry.Items.Add("Luxembourg")
        cboCoCountry.Items.Add("Macau")
        cboCoCountry.Items.Add("Macedonia")
        cboCoCountry.Items.Add("Madagascar")
        cboCoCountry.Items.Add("Malawi")
        cboCoCountry.Items.Add("Malaysia")
        cboCoCountry.Items.Add("Maldives")
        cboCoCountry.Items.Add("Mali")
        cboCoCountry.Items.Add("Malta")
        cboCoCountry.Items.Add("Marshall Islands")
        cboCoCountry.Items.Add("Martinique")
        cboCoCountry.Items.Add("Mauritania")
        cboCoCountry.Items.Add("Mauritius")
        cboCoCountry.Items.Add("Mayotte")
        cboCoCountry.Items.Add("Mexico")
        cboCoCountry.Items.Add("Micronesia")
        cboCoCountry.Items.Add("Moldova")
        cboCoCountry.Items.Add("Monaco")
        cboCoCountry.Items.Add("Mongolia")
        cboCoCountry.Items.Add("Montenegro")
        cboCoCountry.Items.Add("Montserrat")
        cboCoCountry.Items.Add("Morocco")
        cboCoCountry.Items.Add("Mozambique")
        cboCoCountry.Items.Add("Myanmar (Burma)")
        cboCoCountry.Items.Add("Namibia")
        cboCoCountry.Items.Add("Nauru")
        cboCoCountry.Items.Add("Nepal")
        cboCoCountry.Items.Add("Netherlands")
        cboCoCountry.Items.Add("Netherlands Antilles")
        cboCoCountry.Items.Add("New Caledonia")
        cboCoCountry.Items.Add("New Zealand")
        cboCoCountry.Items.Add("Nicaragua")
        cboCoCountry.Items.Add("Niger")
        cboCoCountry.Items.Add("Nigeria")
        cboCoCountry.Items.Add("Niue")
        cboCoCountry.Items.Add("Norfolk Island")
        cboCoCountry.Items.Add("North Korea")
        cboCoCountry.Items.Add("Northern Mariana Islands")
        cboCoCountry.Items.Add("Norway")
        cboCoCountry.Items.Add("Oman")
        cboCoCountry.Items.Add("Pakistan")
        cboCoCountry.Items.Add("Palau")
        cboCoCountry.Items.Add("Palestinian Territories")
        cboCoCountry.Items.Add("Panama")
        cboCoCountry.Items.Add("Papua New Guinea")
        cboCoCountry.Items.Add("Paraguay")
        cboCoCountry.Items.Add("Peru")
        cboCoCountry.Items.Add("Philippines")
        cboCoCountry.Items.Add("Pitcairn Islands")
        cboCoCountry.Items.Add("Poland")
        cboCoCountry.Items.Add("Portugal")
        cboCoCountry.Items.Add("Puerto Rico")
        cboCoCountry.Items.Add("Qatar")
        cboCoCountry.Items.Add("Reunion")
        cboCoCountry.Items.Add("Romania")
        cboCoCountry.Items.Add("Russia")
        cboCoCountry.Items.Add("Rwanda")
        cboCoCountry.Items.Add("Saint Barthelemy")
        cboCoCountry.Items.Add("Saint Helena")
        cboCoCountry.Items.Add("Saint Kitts")
        cboCoCountry.Items.Add("Saint Lucia")
        cboCoCountry.Items.Add("Saint Pierre")
        cboCoCountry.Items.Add("Saint Vincent")
        cboCoCountry.Items.Add("Samoa")
        cboCoCountry.Items.Add("San Marino")
        cboCoCountry.Items.Add("Sao Tome")
        cboCoCountry.Items.Add("Saudi Arabia")
        cboCoCountry.Items.Add("Senegal")
        cboCoCountry.Items.Add("Serbia")
        cboCoCountry.Items.Add("Seychelles")
        cboCoCountry.Items.Add("Sierra Leone")
        cboCoCountry.Items.Add("Singapore")
        cboCoCountry.Items.Add("Slovakia")
        cboCoCountry.Items.Add("Slovenia")
        cboCoCountry.Items.Add("Solomon Islands")
        cboCoCountry.Items.Add("Somalia")
        cboCoCountry.Items.Add("South Africa")
        cboCoCountry.Items.Add("South Georgia")
        cboCoCountry.Items.Add("South Korea")
        cboCoCountry.Items.Add("Spain")
        cboCoCountry.Items.Add("Sri Lanka")
        cboCoCountry.Items.Add("Sudan")
        cboCoCountry.Items.Add("Suriname")
        cboCoCountry.Items.Add("Svalbard")
        cboCoCountry.Items.Add("Swaziland")
        cboCoCountry.Items.Add("Sweden")
        cboCoCountry.Items.Add("Switzerland")
        cboCoCountry.Items.Add("Syria")
        cboCoCountry.Items.Add("Taiwan")
        cboCoCountry.Items.Add("Tajikistan")
        cboCoCountry.Items.Add("Tanzania")
        cboCoCountry.Items.Add("Thailand")
        cboCoCountry.Items.Add("Togo")
        cboCoCountry.Items.Add("Tokelau")
        cboCoCountry.Items.Add("Tonga")
        cboCoCountry.Items.Add("Trinidad")
        cboCoCountry.Items.Add("Tristan da Cunha")
        cboCoCountry.Items.Add("Tunisia")
        cboCoCountry.Items.Add("Turkey")
        cboCoCountry.Items.Add("Turkmenistan")
        cboCoCountry.Items.Add("Turks")
        cboCoCountry.Items.Add("Tuvalu")
        cboCoCountry.Items.Add("U.S. Virgin Islands")
        cboCoCountry.Items.Add("Uganda")
        cboCoCountry.Items.Add("Ukraine")
        cboCoCountry.Items.Add("United Arab Emirates")
        cboCoCountry.Items.Add("United Kingdom")
        cboCoCountry.Items.Add("United States")
        cboCoCountry.Items.Add("Uruguay")
        cboCoCountry.Items.Add("Uzbekistan")
        cboCoCountry.Items.Add("Vanuatu")
        cboCoCountry.Items.Add("Vatican City")
        cboCoCountry.Items.Add("Venezuela")
        cboCoCountry.Items.Add("Vietnam")
        cboCoCountry.Items.Add("Wallis")
        cboCoCountry.Items.Add("Western Sahara")
        cboCoCountry.Items.Add("Yemen")
        cboCoCountry.Items.Add("Zambia")
        cboCoCountry.Items.Add("Zimbabwe")
    End Sub

    ''' <summary>
    ''' Sends the form details, hashed check values and hardware identifiers to the registration
    ''' server, then reads the reply from a temporary file. On Error Resume Next skips any failing
    ''' statement and leaves the error in Err. Only the download is checked explicitly. The result
    ''' is True only for a Success reply whose second field equals hashreq; every other path returns
    ''' False.
    ''' </summary>
    Private Function SubmitRegistration() As Boolean
        'calriLix webserver, send reg info, get reg code
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor
        ' A marquee bar shows activity of unknown length while the request is running.
        barConnect.Style = ProgressBarStyle.Marquee
        lblDescription.Text = "Contacting calriLix Server"
        lblConnectDesc.Text = "Connecting to calriLix server..."

        ' mycBP supplies the name sent as field w and the contact text appended to each error
        ' message.
        Dim mycBP As New BannerTextReader

        'Check internet connection
        If My.Computer.Network.IsAvailable = False Then
            ' With no network available, the function returns False before any file is touched or
            ' any request is sent.
            MsgBox("A network connection is not available. Please check your computer network settings." & vbCrLf & vbCrLf & "An internet connection is required to start trying calriLix ezyCheque Lite Edition 2.", MsgBoxStyle.Exclamation, Application.ProductName)
            SubmitRegistration = False
            Exit Function
        End If


        'Delete the previous file
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "\i2trial.txt") Then
            ' The old reply file is deleted first, so the ReadAllText below can only read the
            ' reply to this request.
            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\i2trial.txt")
        End If

        ' mymHT computes hashreq. mycHW supplies the identifier fields q to v, and myscF supplies
        ' the value sent as b.
        Dim mymHT As New Md5Hasher
        Dim mycHW As New HardwareFingerprint
        Dim myscF As New HardwareFingerprint

        Dim Mac As String
        Mac = myscF.Value("")

        Dim serverurl As String
        Dim tval As String
        Dim stime As Date

        With System.DateTime.UtcNow
            stime = .ToString
        End With

        ' tval is the local date 15 days ahead, written as two-digit day, two-digit month and
        ' four-digit year with no separators, followed by ":jR". It is sent as field a and also
        ' fed into the hash.
        tval = DateAdd(DateInterval.Day, 15, Now).ToString("ddMMyyyy") & ":jR"
        Dim hashreq As String
        ' The hash input combines the current UTC date formatted as "dyyyyM" (day and month
        ' without leading zeros) with tval. The server must echo this exact hash back in a Success
        ' reply.
        hashreq = mymHT.Value("YOUR_HASH_PREFIX" _
                            & System.DateTime.UtcNow.ToString("dyyyyM") _
                            & "YOUR_HASH_SALT" _
                            & tval)

        'Structure> Hash:tval:Mac:ProductName:FName:LName:OrgName:Addr1:Addr2:City:State:Postcode:Country:Tel:Fax:Email:OS:baseid:cpuid:diskid:biosid:macid:videoid:BPName:Time
        serverurl = "http://registration.example/trialreg/regtrial.php?ID=" _
                  & hashreq _
                  & "&a=" & tval _
                  & "&b=" & Mac _
                  & "&c=" & Application.ProductName.ToString _
                  & "&d=" & URLFriendly(txtFirstName.Text) _
                  & "&e=" & URLFriendly(txtLastName.Text) _
                  & "&f=" & URLFriendly(txtCoName.Text) _
                  & "&g=" & URLFriendly(txtCoAddress1.Text) _
                  & "&h=" & URLFriendly(txtCoAddress2.Text) _
                  & "&i=" & URLFriendly(txtCoCity.Text) _
                  & "&j=" & URLFriendly(txtCoState.Text) _
                  & "&k=" & URLFriendly(txtCoPostcode.Text) _
                  & "&l=" & URLFriendly(cboCoCountry.Text) _
                  & "&m=" & URLFriendly(txtCoTel.Text) _
                  & "&n=" & URLFriendly(txtCoFax.Text) _
                  & "&o=" & URLFriendly(txtCoEmail.Text) _
                  & "&p=" & URLFriendly(Environment.OSVersion.VersionString & " " & CInt(Environment.OSVersion.Platform) & " " & CStr(IntPtr.Size * 8) & " bits") _
                  & "&q=" & mycHW.baseId _
                  & "&r=" & mycHW.cpuId _
                  & "&s=" & mycHW.diskId _
                  & "&t=" & mycHW.biosId _
                  & "&u=" & mycHW.macId _
                  & "&v=" & mycHW.videoId _
                  & "&w=" & URLFriendly(mycBP.getBPName) _
                  & "&x=" & System.DateTime.UtcNow.ToString

        ' Before this check the URL carries the fields listed in the structure comment. Only the
        ' free-text fields go through URLFriendly; the hash, tval, Mac, identifiers and time are
        ' added as they are. Field p holds the OS version string, the platform number and
        ' IntPtr.Size × 8, which is 32 or 64. The URL is cut to 2000 characters from the start, so
        ' a 2150-character URL loses its last 150, which are the trailing fields.
        If serverurl.Length > 2000 Then
            serverurl = Mid(serverurl, 1, 2000)
        End If

        ' The server's reply is saved to the temporary file. A failure only sets Err, because of
        ' Resume Next.
        My.Computer.Network.DownloadFile(serverurl, My.Computer.FileSystem.SpecialDirectories.Temp & "\i2trial.txt")

        ' Err is not cleared between statements, so a failure in any earlier statement since On
        ' Error Resume Next is also reported here. This path jumps to Ending.
        If Err.Number <> 0 Then
            ShowRegisterError("Error: " & Err.Description & vbCrLf & "Please try again later.")
            SubmitRegistration = False
            GoTo Ending
        End If

        Dim myS As String
        Dim cFA As String()

        myS = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\i2trial.txt")
        ' The reply is split on semicolons: "Error;message" uses field 1 as the text, and
        ' "Success;hash;code" uses fields 1 and 2.
        cFA = Split(myS, ";")

        ' The empty reply is tested first. Split on an empty string still returns one empty
        ' element, so cFA(0) exists in every case.
        If myS = "" Then
            ShowRegisterError("calriLix server error. Server responded zero information." & vbCrLf _
                              & "Please try again later." & vbCrLf & vbCrLf _
                              & "Do contact us if you keep facing the same problem:" & vbCrLf & vbCrLf _
                              & mycBP.getBP)
            SubmitRegistration = False
        ElseIf cFA(0) = "Error" Then
            ' For an Error reply, the server's own text in field 1 is shown, followed by the
            ' contact text.
            ShowRegisterError("Error: " & cFA(1) _
                              & vbCrLf & vbCrLf _
                              & "Do contact us if you keep facing the same problem:" & vbCrLf & vbCrLf _
                              & mycBP.getBP)
            SubmitRegistration = False
        ElseIf cFA(0) = "Success" Then
            ' The echoed hash must match the one sent. newTrialCode has to be set before
            ' CreateDatabase, which writes it into Register and passes it to TrialValidator. After
            ' that, page 100 is shown.
            If cFA(1) = hashreq Then
                newTrialCode = cFA(2)
                CreateDatabase()
                CurrentPage = 100
                ShowPage()
                SubmitRegistration = True
            End If
        Else
            ' Any other first field shows the whole raw reply.
            ShowRegisterError("Server error: " & myS _
                              & vbCrLf & vbCrLf _
                              & "Please contact us to rectify this problem:" & vbCrLf & vbCrLf _
                              & mycBP.getBP)
            SubmitRegistration = False
        End If
        ' The reply file is removed after every parsed reply. The download-failure path jumps past
        ' this step.
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "\i2trial.txt") Then
            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\i2trial.txt")
        End If
Ending:
        ' The cursor is restored for every path that reaches Ending.
        Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Records the message on the status label, shows it in a box, and sets the wizard to a
    ''' finished state. The bar is set full, Previous and Finish are enabled, and Next and Cancel
    ''' are disabled, so the user can go back or close.
    ''' </summary>
    Private Sub ShowRegisterError(ByVal errormessage As String)
        AddRegisterStatus(errormessage)
        MsgBox(errormessage, MsgBoxStyle.Exclamation, Application.ProductName)

        barConnect.Style = ProgressBarStyle.Blocks
        barConnect.Value = 100
        btnPrevious.Enabled = True
        btnNext.Enabled = False
        btnFinish.Enabled = True
        btnCancel.Enabled = False
    End Sub

    Private Sub AddRegisterStatus(ByVal ErrMsg As String)
        ' Messages accumulate under the existing text, each after a blank line, instead of
        ' replacing it.
        lblConnectDesc.Text = lblConnectDesc.Text & vbCrLf & vbCrLf & ErrMsg
    End Sub

    ''' <summary>
    ''' Percent-encodes only these six characters. The % sign is replaced first, so the % signs
    ''' added by the later replacements are not encoded again. For example, "A&amp;B%" becomes
    ''' "A&amp;B%25" and then "A%26B%25".
    ''' </summary>
    Private Function URLFriendly(ByVal strText As String) As String
        Dim tempstr As String = strText
        tempstr = tempstr.Replace("%", "%25")
        tempstr = tempstr.Replace("+", "%2B")
        tempstr = tempstr.Replace("/", "%2F")
        tempstr = tempstr.Replace("?", "%3F")
        tempstr = tempstr.Replace("#", "%23")
        tempstr = tempstr.Replace("&", "%26")

        URLFriendly = tempstr
    End Function
End Class
