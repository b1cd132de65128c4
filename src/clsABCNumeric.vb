''' <summary>
''' Builds and checks short license keys, produces MD5 hex digests, and derives a machine
''' fingerprint from hardware properties read through WMI. LicenseKey keeps a key's prefix and code
''' in fields that GetPH or ValidateLK must fill before GenH runs, because GenH mixes them with
''' fixed text, hashes the result and reduces the digest to four characters. Md5Hasher and
''' HardwareFingerprint each turn the MD5 digest of an ASCII string into uppercase hex, and
''' HardwareFingerprint groups it with dashes. HardwareFingerprint feeds baseboard and disk
''' properties, gathered by its identifier overloads, into that digest and caches the first result.
''' </summary>
Public Class LicenseKey

    Private LkBP As String = String.Empty
    Private LkH As String = String.Empty
    Private LkC As String = String.Empty

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The result is prefix, dash, four-character hash, then code, which is the 12-character form
    ''' ValidateLK parses when the prefix has 3 characters and the code has 4. The call overwrites
    ''' LkBP and LkC, so the instance keeps the last key's parts. GenH reads index 2 of the prefix,
    ''' and GetHS reads index 2 of the code, so both need at least 3 characters.
    ''' </summary>
    Public Function GetPH(ByVal LkBPT As String, ByVal LkCT As String)
        LkBP = LkBPT
        LkC = LkCT
        Dim Lk = LkBP & "-" & GenH() & LkC
        Return Lk
    End Function

    ''' <summary>
    ''' The key is read as 3 prefix characters, one separator, 4 hash characters and 4 code
    ''' characters, and the hash is then recomputed from the prefix and code and compared. The
    ''' separator character is never checked.
    ''' </summary>
    Public Function ValidateLK(ByVal Lk As String) As Boolean

        Dim LkPH As String
        If Lk.Length <> 12 Then
            Return False
        Else
            LkBP = Microsoft.VisualBasic.Left(Lk, 3)
            ' Mid is 1-based, so this takes characters 5 through 8.
            LkH = Mid(Lk, 5, 4)
            LkC = Microsoft.VisualBasic.Right(Lk, 4)

            LkPH = GenH()
            If LkPH = LkH Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Private Function GenH()
        ' The zero-based third character of the prefix and second character of the code wrap the
        ' fixed text, so changing any of this text changes every key's hash.
        Dim S As String = LkBP(2) & LkC(1) & "veodsa10dDSEklewqp]3DS[IEd" & LkBP & "m29DIFe3DVsd32cde ]gfEOdf" & LkC
        Return GetH(S)
    End Function

    Private Function GetH(ByVal s As String)
        Dim ac As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim e As New System.Text.ASCIIEncoding
        Dim ba() As Byte = e.GetBytes(s)
        Return GetHS(ac.ComputeHash(ba))
    End Function

    Private Function GetHS(ByVal bt() As Byte)
        Dim ax As String = String.Empty
        ' ae shifts the letters for nibbles 10 to 15 further along the alphabet by 0 to 18,
        ' depending on the code. For code "AB12", 'B' is 66 and 66 Mod 10 = 6, while '1' is 49 and
        ' 49 Mod 3 = 1, so ae = 6 and nibble 10 becomes Chr(10-10+6+65) = "G".
        Dim abc As Integer = Asc(LkC(1)) Mod 10
        Dim fx As Integer = Asc(LkC(2)) Mod 3
        Dim ae As Integer = abc * fx

        Dim i As Integer
        For i = 0 To bt.Length - 1 Step 1
            Dim val As Integer
            Dim hs As Integer
            Dim hi As Integer

            val = Int(CType(bt(i), Byte))
            ' Only the high nibble of each of the 16 MD5 bytes is kept, which gives 16 characters.
            ' And binds looser than >>, so this is (val >> 4) And 15.
            hi = val >> 4 And 15

            If hi > 9 Then
                ax = ax & Chr(hi - 10 + ae + 65).ToString()
            Else
                ax = ax & hi.ToString()
            End If

        Next i
        ' Zero-based positions 2, 8, 11 and 3 are taken in that order to form the four-character
        ' hash.
        Return ax(2) & ax(8) & ax(11) & ax(3)
    End Function

End Class

Public Class Md5Hasher

    Private hV As String = String.Empty

    Public Sub New()

    End Sub

    ''' <summary>
    ''' This result is not cached, so each call hashes k afresh, unlike Value.
    ''' </summary>
    Public Function getNewValue(ByVal k As String) As String

        Dim h = k
        Return StrConv(GetH(h), VbStrConv.Lowercase)

    End Function

    Public Function Value(ByVal k As String) As String

        Dim h = k

        ' The first call's result is kept in hV, and later calls return it whatever k they pass.
        If String.IsNullOrEmpty(hV) Then
            hV = StrConv(GetH(h), VbStrConv.Lowercase)
        End If

        Return hV

    End Function

    Public Function GenerateHash(ByVal k As String, Optional ByVal ucase As Boolean = False) As String
        If ucase = True Then
            Return GetH(k)
        Else
            Return StrConv(GetH(k), VbStrConv.Lowercase)
        End If

    End Function

    Private Function GetH(ByVal s As String)
        Dim ac As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim e As New System.Text.ASCIIEncoding
        Dim ba() As Byte = e.GetBytes(s)
        Return GetHS(ac.ComputeHash(ba))
    End Function

    ''' <summary>
    ''' Each byte becomes two uppercase hex digits, high nibble first, so a 16-byte digest gives 32
    ''' characters; the public callers lowercase it unless asked not to.
    ''' </summary>
    Private Function GetHS(ByVal bt() As Byte)
        Dim ax As String = String.Empty
        Dim i As Integer
        For i = 0 To bt.Length - 1 Step 1
            Dim val As Integer
            Dim hs As Integer
            Dim lw As Integer
            Dim hi As Integer

            val = Int(CType(bt(i), Byte))
            lw = val And 15
            hi = val >> 4 And 15

            If hi > 9 Then
                ax = ax & Chr(hi - 10 + 65).ToString()
            Else
                ax = ax & hi.ToString()
            End If

            If lw > 9 Then
                ax = ax & Chr(lw - 10 + 65).ToString()
            Else
                ax = ax & lw.ToString()
            End If
        Next i
        Return ax
    End Function

End Class

''' <summary>
''' This implements the MD5 hashing to generate a 
''' Fingerprint which is unique to particular system
''' </summary>
''' <remarks></remarks>
Public Class HardwareFingerprint
    Private fP As String = String.Empty
    Public Sub New()
    End Sub

    Public Function Value(Optional ByVal k As String = "") As String
        ' Baseboard and disk identifiers are queried through WMI on every call, even when the
        ' cached value is what gets returned.
        Dim s As String = "ezyChequeBase :- d2Dnbd19dvpz" & baseId() & vbNewLine & k & vbNewLine & "d3Gi5Kw1Bi6G" & vbNewLine & "LiteDisk :- " & diskId()

        ' After the first call the value is cached, so a different k or changed hardware has no
        ' effect on this instance.
        If String.IsNullOrEmpty(fP) Then
            fP = GetH(s)
        End If

        Return fP
    End Function

    ''' <summary>
    ''' This returns the empty string until Value has been called.
    ''' </summary>
    Public Function getFP() As String
        Return fP
    End Function

    Private Function GetH(ByVal s As String)
        Dim ac As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim e As New System.Text.ASCIIEncoding
        Dim ba() As Byte = e.GetBytes(s)
        Return GetHS(ac.ComputeHash(ba))
    End Function

    Private Function GetHS(ByVal bt() As Byte)
        Dim ax As String = String.Empty
        Dim i As Integer
        For i = 0 To bt.Length - 1 Step 1
            Dim val As Integer
            Dim hs As Integer
            Dim lw As Integer
            Dim hi As Integer

            val = Int(CType(bt(i), Byte))
            lw = val And 15
            hi = val >> 4 And 15

            If hi > 9 Then
                ax = ax & Chr((hi - 10) + 65).ToString()
            Else
                ax = ax & hi.ToString()
            End If

            If lw > 9 Then
                ax = ax & Chr((lw - 10) + 65).ToString()
            Else
                ax = ax & lw.ToString()
            End If
            ' A dash follows every second byte except the last, so 16 bytes give eight 4-digit
            ' groups and 39 characters.
            If (i + 1) <> bt.Length And ((i + 1) Mod 2) = 0 Then
                ax = ax & "-"
            End If
        Next i
        Return ax
    End Function

    ''' <summary>
    ''' The result is wmiProperty of the first instance whose wmiMustBeTrue property converts to
    ''' True through CBool. A qualifying instance whose read throws is passed over, and "" is
    ''' returned if none succeeds.
    ''' </summary>
    Private Function identifier(ByVal wmiClass As String, ByVal wmiProperty As String, ByVal wmiMustBeTrue As String) As String
        Dim result As String = ""
        Dim mc As System.Management.ManagementClass = New System.Management.ManagementClass(wmiClass)
        Dim moc As System.Management.ManagementObjectCollection = mc.GetInstances()
        For Each mo As System.Management.ManagementObject In moc
            If CBool(mo(wmiMustBeTrue).ToString()) = True Then
                If result = "" Then
                    Try
                        result = mo(wmiProperty).ToString()
                        Exit For
                    Catch ex As Exception
                    End Try
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Only the first instance is read, and the listed properties are concatenated in order with no
    ''' separator. A property whose read throws, for example when its value is null, is left out
    ''' silently.
    ''' </summary>
    Private Function identifier(ByVal wmiClass As String, ByVal wmiProperties() As String) As String
        Dim result As String = ""
        Dim mc As New System.Management.ManagementClass(wmiClass)
        Dim moc As System.Management.ManagementObjectCollection = mc.GetInstances()
        For Each mo As System.Management.ManagementObject In moc
            For Each wmiProperty As String In wmiProperties
                Try
                    result &= mo(wmiProperty).ToString()
                Catch ex As Exception
                End Try
            Next
            Exit For
        Next
        Return result
    End Function

    ''' <summary>
    ''' The result is the property of the first instance that reads without an exception, or "" when
    ''' none does.
    ''' </summary>
    Private Function identifier(ByVal wmiClass As String, ByVal wmiProperty As String) As String
        Dim result As String = ""
        Dim mc As New System.Management.ManagementClass(wmiClass)
        Dim moc As System.Management.ManagementObjectCollection = mc.GetInstances()
        For Each mo As System.Management.ManagementObject In moc
            Try
                result &= mo(wmiProperty).ToString()
                Exit For
            Catch ex As Exception
            End Try
        Next
        Return result
    End Function

    Public Function diskId() As String
        ' The order of these names fixes the order of the concatenated text, so reordering them
        ' changes the fingerprint.
        Dim id1 As String() = {"Model", "Signature", "TotalHeads", "Manufacturer"}
        Return identifier("Win32_DiskDrive", id1)
    End Function

    Public Function baseId() As String
        Dim id1 As String() = {"Manufacturer", "Model", "SerialNumber", "Name"}
        Return identifier("Win32_BaseBoard", id1)
    End Function

    Public Function cpuId() As String
        'Uses first CPU identifier available in order of preference
        'Don't get all identifiers, as it is very time consuming
        Dim result As String = identifier("Win32_Processor", "UniqueId")
        If result = "" Then
            result = identifier("Win32_Processor", "ProcessorId")
            If result = "" Then
                result = identifier("Win32_Processor", "Name")
                If result = "" Then
                    result = identifier("Win32_Processor", "Manufacturer")
                End If
                ' MaxClockSpeed is appended only on the Name or Manufacturer path, never to
                ' UniqueId or ProcessorId.
                result &= identifier("Win32_Processor", "MaxClockSpeed")
            End If
        End If
        Return result
    End Function

    Public Function biosId() As String
        Dim id1 As String() = {"Manufacturer", "SMBIOSBIOSVersion", "IdentificationCode", "SerialNumber", "ReleaseDate", "Version"}
        Return identifier("Win32_BIOS", id1)
    End Function

    Public Function videoId() As String
        Dim id1 As String() = {"DriverVersion", "Name"}
        Return identifier("Win32_VideoController", id1)
    End Function

    Public Function macId() As String
        Return identifier("Win32_NetworkAdapterConfiguration", "MACAddress", "IPEnabled")
    End Function

End Class
