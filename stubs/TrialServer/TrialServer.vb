' Stand-in for the product's two trial licence servers (regtrial.php and chktrial.php).
' The program reaches it as an HTTP proxy (http_proxy=http://127.0.0.1:<port>). Every answer
' is a refusal in the format the caller parses; it never answers Success.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module TrialServer
    Private Const Reason As String = "Trial registration is not available on this machine"

    Sub Main(ByVal args As String())
        Dim port As Integer = 8642
        If args.Length > 0 Then port = Integer.Parse(args(0))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("TrialServer listening on 127.0.0.1:" & port)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream())
                Catch ex As Exception
                    Console.WriteLine("TrialServer: " & ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stream As NetworkStream)
        ' Read the request head up to the blank line.
        Dim head As New StringBuilder()
        Dim buffer(4095) As Byte
        Do
            Dim n As Integer = stream.Read(buffer, 0, buffer.Length)
            If n <= 0 Then Exit Do
            head.Append(Encoding.ASCII.GetString(buffer, 0, n))
        Loop Until head.ToString().Contains(vbCrLf & vbCrLf) OrElse head.Length > 65536

        Dim firstLine As String = head.ToString().Split(New String() {vbCrLf}, StringSplitOptions.None)(0)
        Dim parts As String() = firstLine.Split(" "c)
        Dim target As String = If(parts.Length > 1, parts(1), "")
        Dim path As String = target.Split("?"c)(0)

        Dim status As String = "200 OK"
        Dim body As String
        If path.Contains("regtrial.php") Then
            body = "Error;" & Reason
        ElseIf path.Contains("chktrial.php") Then
            body = "Error;" & Reason & ";1"
        Else
            status = "404 Not Found"
            body = "Not Found"
        End If
        Console.WriteLine(firstLine & " -> " & status)

        Dim bodyBytes As Byte() = Encoding.ASCII.GetBytes(body)
        Dim response As String = "HTTP/1.0 " & status & vbCrLf &
            "Content-Type: text/plain" & vbCrLf &
            "Content-Length: " & bodyBytes.Length & vbCrLf &
            "Connection: close" & vbCrLf & vbCrLf
        Dim headBytes As Byte() = Encoding.ASCII.GetBytes(response)
        stream.Write(headBytes, 0, headBytes.Length)
        stream.Write(bodyBytes, 0, bodyBytes.Length)
        stream.Flush()
    End Sub
End Module
