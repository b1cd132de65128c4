Imports System.Security.Cryptography
Imports System.Text
Imports ezyCheque_Lite_Edition_2.cZip

''' <summary>
''' Derives a fixed-format code from four strings: Value joins them with fixed separators, GetH
''' hashes their ASCII bytes with MD5, and GetHS renders the 16 digest bytes as four dash-separated
''' groups of four hex digits, caching the first result in ln.
''' </summary>
Public Class KeyHasher

    Private ln As String = String.Empty
    Public Sub New()

    End Sub

    Public Function Value(k As String, cn As String, hk As String, sn As String) As String

        Dim s As String = hk + "calriLix" + cn + k + "sol" & vbNewLine + sn

        ' Later calls return this cached code even when the arguments differ.
        If String.IsNullOrEmpty(ln) Then
            ln = GetH(s)
        End If

        Return ln
    End Function

    Private Function GetH(ByVal s As String)

        Dim hasher As New MD5CryptoServiceProvider
        Dim encoder As New ASCIIEncoding
        Dim btBums() As Byte
        btBums = encoder.GetBytes(s)
        Dim hb() As Byte
        hb = hasher.ComputeHash(btBums)

        Return GetHS(hb)
    End Function

    Private Function GetHS(ByVal bt() As Byte)

        Dim b As Byte
        Dim str As String = String.Empty
        Dim i1 As Integer
        Dim i2 As Integer
        Dim i3 As Integer

        For i1 = 0 To bt.Length - 1
            b = bt(i1)
            i2 = Int(CShort(b))

            i3 = (i2 >> 4) And &H0F      '//高位移至低位
            ' Only each byte's high nibble is kept, so 0xAB gives "A" and 0x3F gives "3".
            If i3 > 9 Then
                str += Chr((i3 - 10) + Asc("A")).ToString
            Else
                str += i3.ToString
            End If

            ' Dashes follow the 4th, 8th and 12th characters.
            If i1 + 1 <> bt.Length And (i1 + 1) Mod 4 = 0 Then
                str += "-"
            End If
        Next

        Return str
    End Function

End Class
