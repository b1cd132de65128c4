Imports System.IO.Compression
Imports System.IO

Public Class cZip

    Private Shared msg As String

    Public Shared Function ReadAllBytesFromStream(stream As Stream, buffer As Byte()) As Integer
        ' Use this method is used to read all bytes from a stream.
        Dim offset As Integer = 0
        Dim totalCount As Integer = 0
        Dim bytesRead As Integer
        Do While (True)
            bytesRead = stream.Read(buffer, offset, Math.Min(100, buffer.Length - offset))
            If (bytesRead = 0) Then
                Exit Do
            End If
            offset += bytesRead
            totalCount += bytesRead
        Loop
        Return totalCount
    End Function

    Shared Function CompressFile(ResourceFile As String, TargetFile As String) As Boolean
        'create a file stream that will read the file into the buffer.
        Dim fs As New FileStream(ResourceFile, _
                                 FileMode.Open, _
                                 FileAccess.Read, _
                                 FileShare.Read)
        ' create the byte array for the data that will be read in from the file stream
        Dim data(fs.Length - 1) As Byte
        'attempt to read the data inthe file
        Dim numBytes As Integer = fs.Read(data, 0, data.Length)
        'Check that the correct number of bytes were read 
        If (numBytes <> data.Length) Then
            fs.Close()
            msg = "Test Failed: Unable to read data from file"
            Return False
        End If
        fs.Close()
        ' Create a memory stream to accept the zipped bytes
        Dim ms As New MemoryStream()
        ' Create a zipstream that is going to take the raw data and compress it
        Dim zipStream As New GZipStream(ms, _
                                        CompressionMode.Compress, _
                                        True)
        'Read all of the data that was read into the buffer into the zip stream 
        'which will read it and compress it and store it as zipped data in its
        ' internal stream
        zipStream.Write(data, 0, data.Length)
        ' Close the zipStream so that all compressed data reaches the memory stream
        zipStream.Close()
        'Output the memory stream holdings to the target file.
        Dim fs2 As New FileStream(TargetFile, FileMode.Create, _
                                  FileAccess.Write, _
                                  FileShare.Write)
        fs2.Write(ms.GetBuffer, 0, ms.Length)
        fs2.Close()
        ms.Close()
        Return True
    End Function

    Public Shared Function SaveEzyFile(ByVal strTextData As String, ByVal strPicPath As String, ByVal strTargetFile As String) As Boolean
        Cursor.Current = Cursors.WaitCursor

        Dim data(strTextData.Length - 1) As Byte
        For i = 0 To strTextData.Length - 1
            data(i) = Asc(strTextData(i))
        Next

        Dim picData(0) As Byte
        Dim strPicInfo As String = "|Text;0;" & data.Length - 1 & ";Filename;;"
        Dim boolPic As Boolean

        If strPicPath <> "" Then
            If File.Exists(strPicPath) Then
                Dim fsPic As New FileStream(strPicPath, _
                             FileMode.Open, _
                             FileAccess.Read, _
                             FileShare.Read)
                ReDim picData(fsPic.Length - 1)
                'attempt to read the data inthe file
                Dim numBytes1 As Integer = fsPic.Read(picData, 0, picData.Length)
                'Check that the correct number of bytes were read 
                If (numBytes1 <> picData.Length) Then
                    fsPic.Close()
                    msg = "Test Failed: Unable to read data from file"
                    Cursor.Current = Cursors.Default
                    Return False
                End If
                fsPic.Close()

                strPicInfo = "|Text;0;" & data.Length - 1 & ";Filename;" & Path.GetFileName(strPicPath) & ";" & data.Length & ";" & picData.Length & ";"
                boolPic = True
            Else
                boolPic = False
            End If
        Else
            boolPic = False
        End If

        Dim arr2(strPicInfo.Length - 1) As Byte
        For i = 0 To strPicInfo.Length - 1
            arr2(i) = Asc(strPicInfo(i))
        Next
        Dim picInfoData(data.Length + picData.Length + arr2.Length - 1) As Byte

        For i = 0 To data.Length - 1
            picInfoData(i) = data(i)
        Next

        Dim pos As Integer = data.Length

        If (boolPic = True) Then
            For i As Integer = pos To pos + picData.Length - 1
                picInfoData(i) = picData(i - pos)
            Next
            pos = pos + picData.Length
        End If

        For i As Integer = pos To pos + arr2.Length - 1
            picInfoData(i) = arr2(i - pos)
        Next

        Dim fs2 As New FileStream(strTargetFile, FileMode.Create, _
                         FileAccess.Write, _
                         FileShare.Write)
        fs2.Write(picInfoData, 0, picInfoData.Length)
        fs2.Close()

        Cursor.Current = Cursors.Default

        Return True
    End Function

    Public Shared Function RetrieveEzyFile(ByVal strPicPath As String) As String
        Dim fs As New FileStream(strPicPath, _
                                 FileMode.Open, _
                                 FileAccess.Read, _
                                 FileShare.Read)
        ' create the byte array for the data that will be read in from the file stream
        Dim data(fs.Length - 1) As Byte
        'attempt to read the data inthe file
        Dim numBytes As Integer = fs.Read(data, 0, data.Length)
        'Check that the correct number of bytes were read 
        If (numBytes <> data.Length) Then
            fs.Close()
            msg = "Test Failed: Unable to read data from file"
            Return ""
        Else
            fs.Close()
            Dim i As Integer
            Dim s As String = ""
            For i = data.Length - 1 To 0 Step -1
                Dim x As Char = Chr(data(i))
                If x = "|" Then
                    Exit For
                Else
                    s = x & s
                End If
            Next i

            Dim info() As String = Split(s, ";")
            Dim txtData As String = ""

            For i = Val(info(1)) To Val(info(2))
                txtData = txtData & Chr(data(i))
            Next i

            If info(4) <> "" Then
                Dim picData() As Byte
                ReDim picData(Val(info(6)) - 1)
                For i = 0 To Val(info(6)) - 1
                    picData(i) = data(i + Val(info(5)))
                Next i

                info(4) = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & Path.GetFileName(info(4))
                Dim fs2 As New FileStream(info(4), FileMode.Create, _
                                         FileAccess.Write, _
                                         FileShare.Write)
                fs2.Write(picData, 0, picData.Length)
                fs2.Close()

            End If

            Return info(4) & "," & txtData
        End If
    End Function

End Class
