' Keeps the shared connection to a Jet (Access) cheque database and the routines that open it and
' bring its schema up to date. OpenChequeDB finds the data folder from the current user's registry
' settings, falling back to the startup folder, and stores the connection in the module-wide
' ChequeDB. CheckDatabaseVersion needs that open connection: it creates a one-row version table
' when absent, then hands off to UpdateDatabase, which applies each schema step in order and
' records the new version string. Helpers split a combined bank label into code and name, and one
' routine shows operating-system details.
Imports ADODB

Module General

    Public pID As String
    Public ChequeDBDir As String
    Public ChequeDB As ADODB.Connection
    Public FirstTime As Boolean
    Public DateFormat As String
    Public FirstDayOfWeek As Integer
    ''' <summary>
    ''' Registry key read by OpenChequeDB; its DataDir value, when present, names the folder holding
    ''' the database file.
    ''' </summary>
    Public Const RegAdd_Set As String = "Software\\calriLix\\ezyCheque Lite Edition\\Settings"
    Public Const ezyChequeLink As String = "http://www.product.example"
    Public Const TrialRegLink As String = "http://www.product.example/trialreg"
    Public Const calriLixHost As String = "www.product.example"

    ''' <summary>
    ''' Returns 1 once the connection opens and 0 after any failure, which is first reported with
    ''' the error number and description. ChequeDB is replaced by a new connection object on each
    ''' call, so after a failure it holds an unopened connection.
    ''' </summary>
    Public Function OpenChequeDB() As Integer
        On Error GoTo ErrHandler

        Dim d_key As Microsoft.Win32.RegistryKey
        Dim txtDatapath As String

        d_key = My.Computer.Registry.CurrentUser.OpenSubKey(RegAdd_Set)
        ' A missing key or a missing DataDir value both mean the database is looked for beside the
        ' executable.
        If d_key Is Nothing = True Then
            txtDatapath = Application.StartupPath
        Else
            txtDatapath = d_key.GetValue("DataDir", Application.StartupPath)
        End If

        ChequeDB = Nothing
        ChequeDB = New ADODB.Connection
        With ChequeDB
            .Provider = "microsoft.jet.oledb.4.0;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
            .ConnectionString = "data source=" & txtDatapath & "\chequedb.mdb"
            .Open()
        End With
        Return 1

ErrHandler:
        MessageBox.Show("Error opening database." & vbCrLf & "Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description, "ezyCheque - Database Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return 0
    End Function

    ''' <summary>
    ''' Returns the first space-separated word, e.g. "ABC - First Bank" gives "ABC"; an empty input
    ''' gives "".
    ''' </summary>
    Public Function GetBankCode(ByVal BankName As String) As String
        Dim BankNameArray As String()

        BankNameArray = Split(BankName, " ")

        Return BankNameArray(0)
    End Function

    ''' <summary>
    ''' Skips the first two words (the code and the separator) and rejoins the rest with single
    ''' spaces, so "ABC - First Bank" gives "First Bank". Fewer than three words gives "". The split
    ''' is by position, so a doubled space before the name shifts which words are dropped.
    ''' </summary>
    Public Function GetBankName(ByVal BankName As String) As String
        Dim BankNameArray As String()
        Dim strBankName As String = ""
        Dim i As Integer

        BankNameArray = Split(BankName, " ")

        For i = 2 To BankNameArray.Length - 1
            strBankName += BankNameArray(i) + " "
        Next

        Return Trim(strBankName)
    End Function

    ''' <summary>
    ''' Finding no DBVersion row in the table schema leaves the recordset at EOF, so the table is
    ''' created with one empty version row, which UpdateDatabase treats as the oldest schema.
    ''' Returns True whenever it finishes; errors are not caught here.
    ''' </summary>
    Public Function CheckDatabaseVersion() As Boolean
        Dim rs As New ADODB.Recordset, isTableExist As Boolean = False
        isTableExist = False

        rs = ChequeDB.OpenSchema(SchemaEnum.adSchemaTables)
        rs.Find("TABLE_NAME='DBVersion'", , SearchDirectionEnum.adSearchForward)
        If rs.EOF Or rs.BOF Then
            isTableExist = True
            ChequeDB.BeginTrans()
            ChequeDB.Execute("CREATE TABLE DBVersion (DbV TEXT(25))")
            ChequeDB.CommitTrans()
            ChequeDB.BeginTrans()
            ChequeDB.Execute("INSERT INTO DBVersion (DbV) VALUES ('')")
            ChequeDB.CommitTrans()
        End If
        rs.Close()

        UpdateDatabase()
        Return True
    End Function

    ''' <summary>
    ''' Appending "" turns a Nothing or Null field into text, and doubling quotes lets it sit inside
    ''' a quoted SQL literal: O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return CStr(value & "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Each upgrade block tests the version left by the one before, so a blank version runs both
    ''' blocks in a single call.
    ''' </summary>
    Private Sub UpdateDatabase()
        Dim DbVersion As String = "", rs As New Recordset
        Dim DbVersionArray As String()

        With rs
            .Open("SELECT * FROM DBVersion", ChequeDB, CursorTypeEnum.adOpenStatic)
            ' With no version row, DbVersion stays "" and the first upgrade block still runs.
            If .EOF Then
                Dim bp As New BannerTextReader
                MsgBox("Checking database version failed - no record found. Please contact us to rectify this problem:" & vbCrLf & bp.getBP(), MsgBoxStyle.Exclamation)
            Else
                DbVersion = .Fields("DbV").Value
            End If
            .Close()
        End With

        'Change the database version for each upgrade
        DbVersion = DbVersion.Trim()
        If DbVersion = "" Then
            ChequeDB.BeginTrans()

            ChequeDB.Execute("CREATE TABLE UserContact (ID AUTOINCREMENT(1, 5), FirstName TEXT(80), LastName TEXT(80), CoName TEXT(255), CoAddress1 TEXT(255), CoAddress2 TEXT(255), CoCity TEXT(100), CoState TEXT(100), CoPostcode TEXT(50), CoCountry TEXT(100), CoTel TEXT(50), CoFax TEXT(50), CoEmail TEXT(255), LogoDir TEXT(255))")
            ChequeDB.Execute("ALTER TABLE Register ADD COLUMN LCode TEXT(25)")
            ChequeDB.Execute("ALTER TABLE Register ADD COLUMN RCode TEXT(40)")
            ChequeDB.Execute("ALTER TABLE Register ADD COLUMN HCode TEXT(40)")
            ChequeDB.Execute("ALTER TABLE Register ADD COLUMN RDate Date")
            ChequeDB.Execute("UPDATE DBVersion SET DbV='2.2.1.3'")

            ChequeDB.CommitTrans()
            DbVersion = "2.2.1.3"

            ' The first CoDetails row, if any, is copied into UserContact, with address line
            ' breaks flattened to spaces and unmapped columns left empty.
            Dim rs4 As ADODB.Recordset, strSQl As String
            rs4 = New ADODB.Recordset
            With rs4
                .Open("SELECT * FROM CoDetails", ChequeDB, CursorTypeEnum.adOpenStatic)
                If Not .EOF Then
                    strSQl = ""
                    strSQl = "INSERT INTO UserContact (FirstName, LastName, CoName, CoAddress1, CoAddress2, CoCity, CoState, CoPostcode, CoCountry, CoTel, CoFax, CoEmail, LogoDir) " & _
                        "VALUES ('', '', '" & SqlText(.Fields("CoName").Value) & "', " & _
                        "'" & SqlText(.Fields("CoAddress").Value.ToString().Replace(vbNewLine, " ")) & "', " & _
                        "'', '', '', '', '', " & _
                        "'" & SqlText(.Fields("CoTel").Value) & "', " & _
                        "'" & SqlText(.Fields("CoFax").Value) & "', " & _
                        "'" & SqlText(.Fields("CoEmail").Value) & "', " & _
                        "'" & SqlText(.Fields("LogoDir").Value) & "')"
                    ChequeDB.BeginTrans()
                    ChequeDB.Execute(strSQl)
                    ChequeDB.CommitTrans()
                End If
                .Close()
            End With

            ChequeDB.BeginTrans()
            ' Every Register row with a positive ID is removed after its new code columns were
            ' added.
            ChequeDB.Execute("DELETE FROM Register WHERE ID > 0")
            ChequeDB.CommitTrans()
        End If

        DbVersionArray = DbVersion.Split("."c)
        If CDbl(DbVersionArray(0)) = 2 And CDbl(DbVersionArray(1)) = 2 And CDbl(DbVersionArray(2)) = 1 And Convert.ToInt32(DbVersionArray(3)) < 4 Then
            ChequeDB.BeginTrans()

            ChequeDB.Execute("CREATE TABLE ChequeBooks (ID AUTOINCREMENT(1, 5), BankID INTEGER, ChequeNo TEXT(50), PayeeID INTEGER, PayeeName TEXT(150), IssuedDate DATE, ChequeDate DATE, Amount MONEY, Type INTEGER, Notes TEXT(255), PVNo TEXT(50), Cleared BIT, Printed BIT, PrintDate BIT)")

            ChequeDB.Execute("ALTER TABLE BankDetails ADD COLUMN PrinterPaperSource TEXT(100)")
            ChequeDB.Execute("ALTER TABLE BankDetails ADD COLUMN PrinterPaperSize TEXT(50)")
            ChequeDB.Execute("ALTER TABLE BankDetails ALTER COLUMN PrinterName TEXT(255)")

            ChequeDB.CommitTrans()

            ' Defaults for the new printer columns are written in a second transaction after the
            ' schema commit: empty paper source and A4 size, then version 2.2.1.4.
            ChequeDB.BeginTrans()
            ChequeDB.Execute("UPDATE BankDetails SET PrinterPaperSource=''")
            ChequeDB.Execute("UPDATE BankDetails SET PrinterPaperSize='A4'")
            ChequeDB.Execute("UPDATE DBVersion SET DbV='2.2.1.4'")
            ChequeDB.CommitTrans()
            DbVersion = "2.2.1.4"
        End If
    End Sub

    ''' <summary>
    ''' Shows three message boxes in turn: the process pointer width in bits (8 bytes gives 64), the
    ''' OS version fields, then a one-line summary.
    ''' </summary>
    Public Sub DisplayOperatingSystemInformation()
        Dim osInfo As OperatingSystem
        Dim osVersion As Version

        Dim sMsg As String

        osInfo = Environment.OSVersion
        osVersion = osInfo.Version


        MsgBox(IntPtr.Size * 8)

        MessageBox.Show("Major Version   = " & osVersion.Major & vbCrLf & _
                        "Minor Version   = " & osVersion.Minor & vbCrLf & _
                        "Revision        = " & osVersion.Revision & vbCrLf & _
                        "Build           = " & osVersion.Build & vbCrLf & _
                        "Service Pack    = " & osInfo.ServicePack & vbCrLf & _
                        "Platform        = " & osInfo.Platform & vbCrLf & _
                        "Platform String = " & osInfo.VersionString, _
                        "Operating System Information", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)

        sMsg = Environment.OSVersion.VersionString & " " & _
               Environment.OSVersion.Platform & " " & _
               IntPtr.Size * 8 & " bits"

        MsgBox(sMsg)
    End Sub
End Module
