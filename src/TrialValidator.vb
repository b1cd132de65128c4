' Decides whether the trial may still run by checking one code stored in the Register table
' against two MD5 values kept under a LocalMachine registry key. setTrialCode splits that code and
' decodes its date and count parts into the public fields and DY, DM, DD. ValidateSW,
' storeRegistry and UpdateSingleUsage then hash or re-encode those fields. ValidateSW reports its
' result through the shared CachedResource and CachedCode, and UpdateSingleUsage lowers the count
' in both the table and the registry so the next validation still matches.
Imports Microsoft.Win32
Imports System.IO


Class TrialValidator

    ''' <summary>
    ''' The three colon-separated parts of the stored code, in the order getTrialCode joins them
    ''' back.
    ''' </summary>
    Public TrialID, DateCode, TrialNoCode As String
    ''' <summary>
    ''' The date part as yyyy-MM-dd text, set by Code2Date; this, not DateCode, is what gets hashed.
    ''' </summary>
    Public DateRaw As String
    Public TrialNoRaw As Integer
    ''' <summary>
    ''' Year, month and day are set as a side effect of Code2Date and read by ValidateSW's
    ''' DateSerial, so setTrialCode must run first.
    ''' </summary>
    Dim DY, DM, DD As Integer

    Public Function ValidateSW() As Boolean
        On Error Resume Next
        Dim strCachedResource As String
        ' *** Configuration file is located under windows directory
        Dim SW As StreamReader = File.OpenText(GetWinDir() & "\ecconfig.dll")
        Dim getConfig() As String
        getConfig = Split(SW.ReadLine, ";")
        SW.Close()

        ' Only the first row's Code is read; an empty table ends in the failing result.
        Dim rs As New ADODB.Recordset
        With rs
            .Open("SELECT * FROM Register", General.ChequeDB, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            If .EOF Then
                GoTo Single_Usage
            Else
                Call setTrialCode(.Fields("Code").Value)
                CachedID = TrialID
                .Close()
            End If
        End With
        rs = Nothing
        Dim RegKey As RegistryKey
        RegKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2")
        If RegKey Is Nothing Then GoTo Single_Usage
        strCachedResource = RegKey.GetValue("Cached Resource", "")
        Dim strCachedCode As String = RegKey.GetValue("Cached Code", "")

        ' Each value defaults to empty when missing; the check goes on if at least one is set, and
        ' then both must match.
        If strCachedResource = "" And strCachedCode = "" Then GoTo Single_Usage
        Dim cHash As New Md5Hasher

        ' These salted strings must stay identical to those in storeRegistry and
        ' UpdateSingleUsage, or the stored hashes never match again.
        If String.Compare(cHash.getNewValue("3fRij3jg59a" & DateRaw & "s4kj29fjE49vjsiWjd"), strCachedResource) = 0 Then
            If String.Compare(cHash.getNewValue("fme1g89dmb5kf55" & CStr(TrialNoRaw) & "dj3f988fdkjjs"), strCachedCode) = 0 Then
                ValidateSW = True
                ' Days from today to the decoded date, so a date ten days ahead gives 10 and a
                ' passed date goes negative; CheckUsage accepts 0 to 15.
                CachedResource = DateDiff(DateInterval.Day, Today, DateSerial(DY, DM, DD))
                CachedCode = TrialNoRaw
                Return ValidateSW
            End If
        End If
' Both values lie outside CheckUsage's accepted ranges, so a failed validation also blocks
' printing.
Single_Usage:
        CachedResource = 100
        CachedCode = -1
        Return False
    End Function
    
    ''' <summary>
    ''' Expects at least three ':'-separated parts; fewer makes the index lookups throw.
    ''' </summary>
    Public Sub setTrialCode(ByVal strTrialCode As String)
        Dim getCode() As String = Split(strTrialCode, ":")
        TrialID = getCode(0)
        DateCode = getCode(1)
        TrialNoCode = getCode(2)
        DateRaw = Code2Date(DateCode)
        TrialNoRaw = Code2TrialNo(TrialNoCode)
    End Sub
    ''' <summary>
    ''' Hashes the current DateRaw and TrialNoRaw, so setTrialCode must have run; the key is created
    ''' when missing.
    ''' </summary>
    Public Sub storeRegistry()
        Dim RegKey As RegistryKey
        RegKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2", True)
        If RegKey Is Nothing Then
            My.Computer.Registry.LocalMachine.CreateSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2")
            RegKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2", True)
        End If
        Dim cHash As New Md5Hasher

        RegKey.SetValue("Cached Resource", cHash.getNewValue("3fRij3jg59a" & DateRaw & "s4kj29fjE49vjsiWjd"))
        RegKey.SetValue("Cached Code", cHash.getNewValue("fme1g89dmb5kf55" & CStr(TrialNoRaw) & "dj3f988fdkjjs"))
    End Sub

    ''' <summary>
    ''' Takes one use off the count. It reloads the code, keeping the current fields if the table is
    ''' empty, then decrements and re-encodes the count and rewrites both registry hash and table.
    ''' For example, 100 becomes 99, the highest count CheckUsage accepts.
    ''' </summary>
    Public Sub UpdateSingleUsage()
        Dim rs As New ADODB.Recordset
        With rs
            .Open("SELECT * FROM Register", General.ChequeDB, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            If .EOF Then
            Else
                setTrialCode(.Fields("Code").Value)
            End If
            .Close()
        End With
        rs = Nothing

        TrialNoRaw = TrialNoRaw - 1
        TrialNoCode = TrialNo2Code(TrialNoRaw)
        CachedCode = TrialNoRaw
        Dim RegKey As RegistryKey
        RegKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2", True)
        Dim cHash As Md5Hasher
        ' Only the count hash is rewritten, and only when the key already exists.
        If RegKey IsNot Nothing Then
            cHash = New Md5Hasher
            RegKey.SetValue("Cached Code", cHash.getNewValue("fme1g89dmb5kf55" & CStr(TrialNoRaw) & "dj3f988fdkjjs"))
        End If
        General.ChequeDB.BeginTrans()
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = General.ChequeDB
        ' No WHERE clause, so every Register row gets the new code.
        cmd.CommandText = "UPDATE Register SET Code = ?"
        cmd.Parameters.Append(cmd.CreateParameter("Code", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CStr(getTrialCode())))
        cmd.Execute()
        General.ChequeDB.CommitTrans()
    End Sub

    ''' <summary>
    ''' Inverse of setTrialCode's split; it has no declared type, so it returns Object, hence the
    ''' CStr at the caller.
    ''' </summary>
    Public Function getTrialCode()
        getTrialCode = TrialID & ":" & DateCode & ":" & TrialNoCode
    End Function

    ''' <summary>
    ''' Reads a ddMMyyyy code by 1-based position: characters 1-2 are the day, 3-4 the month and 5-8
    ''' the year, returned reordered as yyyy-MM-dd.
    ''' </summary>
    Public Function Code2Date(ByVal strCDate As String) As String
        DY = Convert.ToInt32(Mid$(strCDate, 5, 4))
        DM = Convert.ToInt32(Mid$(strCDate, 3, 2))
        DD = Convert.ToInt32(Mid$(strCDate, 1, 2))


        Return Mid$(strCDate, 5, 4) & "-" & Mid$(strCDate, 3, 2) & "-" & Mid$(strCDate, 1, 2)
    End Function

    ''' <summary>
    ''' Each character goes through the String overload, and the digits are joined before
    ''' conversion, so one code character stands for one decimal digit.
    ''' </summary>
    Public Function Code2TrialNo(ByVal strCTrial As String) As Integer
        Dim strDayNo As String
        strDayNo = ""
        For X As Integer = 1 To strCTrial.Length
            strDayNo = strDayNo & SingleCode2TrialNo(Mid$(strCTrial, X, 1))
        Next
        Return CInt(strDayNo)
    End Function

    ''' <summary>
    ''' Each decimal digit goes through the Integer overload, which returns a Char, so a two-digit
    ''' count gives a two-character code.
    ''' </summary>
    Public Function TrialNo2Code(ByVal intTrialNo As Integer) As String
        Dim strTrialNo As String
        Dim strCTrial As String

        strTrialNo = Convert.ToString(intTrialNo)
        strCTrial = ""

        For X As Integer = 1 To strTrialNo.Length
            strCTrial = strCTrial & SingleCode2TrialNo(Convert.ToInt32(Mid$(strTrialNo, X, 1)))
        Next X

        Return strCTrial
    End Function

    ''' <summary>
    ''' Both overloads must hold the same pairs in opposite directions or stored codes stop
    ''' round-tripping; unknown input gives -1 here and '-' in the other.
    ''' </summary>
    Private Function SingleCode2TrialNo(ByVal strCode As String) As Integer
        Select Case strCode
        Case "R"
            SingleCode2TrialNo = 0
        Case "3"
            SingleCode2TrialNo = 1
        Case "Q"
            SingleCode2TrialNo = 2
        Case "a"
            SingleCode2TrialNo = 3
        Case "I"
            SingleCode2TrialNo = 4
        Case "j"
            SingleCode2TrialNo = 5
        Case "9"
            SingleCode2TrialNo = 6
        Case "S"
            SingleCode2TrialNo = 7
        Case "e"
            SingleCode2TrialNo = 8
        Case "p"
            SingleCode2TrialNo = 9
        Case Else
            SingleCode2TrialNo = -1
        End Select

    End Function
    Private Function SingleCode2TrialNo(ByVal intTrialNo As Integer) As Char
        Select Case intTrialNo
        Case 0
            SingleCode2TrialNo = "R"
        Case 1
            SingleCode2TrialNo = "3"
        Case 2
            SingleCode2TrialNo = "Q"
        Case 3
            SingleCode2TrialNo = "a"
        Case 4
            SingleCode2TrialNo = "I"
        Case 5
            SingleCode2TrialNo = "j"
        Case 6
            SingleCode2TrialNo = "9"
        Case 7
            SingleCode2TrialNo = "S"
        Case 8
            SingleCode2TrialNo = "e"
        Case 9
            SingleCode2TrialNo = "p"
        Case Else
            SingleCode2TrialNo = "-"
        End Select

    End Function

End Class
