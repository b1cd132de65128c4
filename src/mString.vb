' Holds string helpers for padding, SQL building and reading files, plus the shared trial state.
' TrialValidator sets CachedResource, CachedCode and CachedID, and CheckUsage tests the first two
' before printing.
Option Explicit On

Module mString

    Public Const POST_LEFT = 1
    Public Const POST_RIGHT = 2

    Public TrialVersion As Boolean
    Public TrialDay As Long

    ''' <summary>
    ''' Days left after validation, or 100 after a failed one; CachedCode holds the remaining count,
    ''' or -1.
    ''' </summary>
    Public CachedResource As Long
    Public CachedCode As Integer
    Public CachedID As String

    '   pad spaces either to the right or to the left. take
    '   strCheck for input and pad intLen-Len(strCheck)
    '   spaces in front of or at the back of the string.

    Public Function CheckString(ByVal strCheck As String, ByVal intLen As Integer, ByVal chrInsert As Char, _
                        ByVal intPosition As Integer) As String
        Dim new_s As String
        new_s = strCheck
        If Len(new_s) >= intLen Then
            '       string is already long enough
            CheckString = strCheck
        Else
            '       add characters to the string until it's long
            '       enough
            Do While Len(new_s) < intLen
                ' Any intPosition other than POST_LEFT pads on the right; for example "7", 3, "0",
                ' POST_LEFT gives "007".
                If intPosition = POST_LEFT Then
                    new_s = chrInsert & new_s
                Else
                    new_s = new_s & chrInsert
                End If
            Loop
            CheckString = new_s
        End If
    End Function

    Public Function ReadLanguageTitle(ByVal LangPath As String) As String
        Dim LangFileNo As Integer
        LangFileNo = FreeFile()
        ' Reads the whole file and returns only its first CRLF-delimited line.
        FileOpen(LangFileNo, LangPath, OpenMode.Input)
        Dim ReadLang() As String
        Dim strLineLang As String
        ReadLang = Split(InputString(LangFileNo, LOF(LangFileNo)), vbCrLf)
        strLineLang = ReadLang(0)
        FileClose(LangFileNo)
        LangFileNo = 0
        Return strLineLang
    End Function
    Public Function CheckSql(ByVal strString As String) As String

        'continue the SQL statement with an OR
        If strString = "" Then
            ' The first condition opens a parenthesised group that the caller must close; later
            ' conditions join it with OR.
            CheckSql = " AND ("
        Else
            CheckSql = " OR "
        End If

    End Function
    Public Function AddZero_FixString(ByVal Str2Add As String, ByVal StrLen As Integer)
        Dim AddLen As Integer
        AddLen = Len(Str2Add)
        ' Strings already StrLen long or longer come back unchanged.
        Do While Len(Str2Add) < StrLen
            Str2Add = "0" & Str2Add
        Loop
        Return Str2Add
    End Function
    Public Function GetWinDir() As String
        Return System.Environment.GetEnvironmentVariable("WINDIR")
    End Function
    Public Function CheckUsage() As Boolean
        On Error GoTo ErrorHandler
        ' Passes only for a count of 0 to 99 and 0 to 15 days, so the 100 and -1 that ValidateSW
        ' sets on failure fail here.
        If CachedCode < 0 Or CachedCode > 99 Or CachedResource < 0 Or CachedResource > 15 Then
            Dim cp As New BannerTextReader
            MsgBox("End of Trial version." & vbCrLf & "Either you have reach the 15 trial days limit or 100 times of cheque printing limit." & _
                   vbCrLf & "Please contact us to purchase the full version:" & vbCrLf & vbCrLf & _
                    cp.getBP, MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If
' Reached only through an error, since both branches above return.
ErrorHandler:
        MsgBox("Error Number: " & Err.Number, MsgBoxStyle.Exclamation, "Error Number: " & Err.Number)
        Return False
    End Function


End Module
