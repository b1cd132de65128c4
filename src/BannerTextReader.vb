Imports System.IO

''' <summary>
''' Supplies banner text read once from bp.txt in the application's startup folder and cached in
''' BPData; both getters call readBPFile first, and getBPName returns only the first line of that
''' text.
''' </summary>
Public Class BannerTextReader

    Private BPData As String
    Private BPFileDir As String

    Public Sub New()

        BPFileDir = Application.StartupPath & "\bp.txt"

    End Sub

    Public Function getBP() As String
        readBPFile()
        Return BPData
    End Function

    Public Function getBPName() As String
        readBPFile()
        Dim info() As String = Split(BPData, vbCrLf)
        Return info(0)
    End Function

    Private Sub readBPFile()
        ' Nothing also compares equal to "" here, so the file is read only until BPData holds
        ' text.
        If BPData = "" Then
            If File.Exists(BPFileDir) Then
                Dim sw As StreamReader = New StreamReader(BPFileDir)
                Dim strData As String = ""
                Dim line As String
                line = sw.ReadLine()
                strData = line

                While Not sw.EndOfStream
                    line = sw.ReadLine()
                    strData = strData & vbCrLf & line
                End While

                BPData = strData
                sw.Close()
                sw = Nothing
            Else
                ' A missing file yields built-in three-line default text instead.
                BPData = "calriLix Solutions" & vbCrLf & "E-mail: sales@chequewriter.example" & vbCrLf & "Website: http://www.chequewriter.example"
            End If
        End If


    End Sub

    
End Class
