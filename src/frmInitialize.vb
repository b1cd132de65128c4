Imports ADODB

Public Class frmInitialize

    ''' <summary>
    ''' Registered process-wide in the load handler; it reports an exception only when the runtime
    ''' is about to terminate, and otherwise does nothing.
    ''' </summary>
    Public Sub UnhandledExceptionEventRaised(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
        Dim ex As Object = e.ExceptionObject
        If e.IsTerminating Then
            MsgBox(ex.ToString(), MsgBoxStyle.OkOnly)
        End If
    End Sub

    ''' <summary>
    ''' Passing True releases the form's managed and unmanaged resources when the form closes.
    ''' </summary>
    Private Sub frmInitialize_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose(True)
    End Sub

    Private Sub frmInitialize_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf UnhandledExceptionEventRaised
        lblVersion.Text = "Version " & System.Windows.Forms.Application.ProductVersion
        lblStatus.Text = "loading"
        ' The heavy start-up work runs in the timer tick, so the form can appear first. The tick
        ' stops the timer immediately, so it runs only once.
        Timer1.Start()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()

        lblStatus.Text = "Loading database..."
        FirstTime = False
        ' The database path is set next to the executable before OpenChequeDB runs. A return of 0
        ' from OpenChequeDB closes the form without further checks.
        ChequeDBDir = Application.StartupPath & "\chequedb.mdb"

        If OpenChequeDB() = 0 Then
            Me.Close()
            Exit Sub

        End If

        lblStatus.Text = "Completed"


        lblStatus.Text = "Checking database version..."
        CheckDatabaseVersion()
        lblStatus.Text = "Completed"

        ''
        ''  Code shielding section
        ''
        TrialVersion = True

        Dim regkey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2")
        Dim pcbp As BannerTextReader

        If regkey Is Nothing Then
            pcbp = New BannerTextReader
            MsgBox("Unauthorized used of ezyCheque software. Please contact us to rectify this problem:" & vbCrLf & vbCrLf & pcbp.getBP(), MsgBoxStyle.Exclamation)
            Me.Close()
        Else

            ' A registry value "App" of 1 sends the user straight to frmStart as a modal window; a
            ' missing value defaults to 0.
            If regkey.GetValue("App", 0) = 1 Then
                frmStart.Show(1)
            Else
                lblStatus.Text = "Checking database..."
                Dim rs As Recordset = New Recordset
                Dim temp_rs As ADODB.Recordset = New ADODB.Recordset
                Dim TrialVer As TrialValidator

                ' An empty Register table means there is no stored code, so the registration form
                ' is shown instead of contacting the server.
                rs.Open("SELECT * FROM Register", ChequeDB, CursorTypeEnum.adOpenStatic)
                If rs.EOF Then
                    frmStart.Show(1)
                Else

                    TrialVer = New TrialValidator
                    TrialVer.ValidateSW()

                    ' CheckTrial returns 0 for any failure, and the form then just closes. It
                    ' returns 1 for a verified code, which opens frmMain, and 2 when the code
                    ' needs registering, which shows frmStart modally.
                    Select Case CheckTrial(rs.Fields.Item("Code").Value)
                        Case 0
                        Case 1
                            frmMain.Show()
                        Case 2
                            'new code or expired
                            frmStart.Show(1)
                    End Select
                End If
            End If


        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' This asks a remote server about the stored code and maps the reply to 0, 1 or 2. The reply
    ''' is semicolon-separated: field 0 is the status word, and the later fields depend on that
    ''' status.
    ''' </summary>
    Private Function CheckTrial(ByVal trialcode As String) As Integer
        ' Errors do not throw here. Err.Number is examined only after the download, so failures
        ' elsewhere pass silently.
        On Error Resume Next

        Dim pcbp As BannerTextReader = New BannerTextReader
        Dim hdid As HardwareFingerprint
        Dim tsdlal As HardwareFingerprint

        Dim dOutFile As String
        Dim dServerDate As Date
        Dim dhdid As String
        Dim dvericode As String

        'check if we have actual network
        If Not My.Computer.Network.IsAvailable Then

            MsgBox("A network connection is not available. Please check your computer network settings." & vbCrLf & vbCrLf _
                & "An internet connection is required to start using calriLix ezyCheque Lite Edition 2.", MsgBoxStyle.Exclamation, Application.ProductName)
            Return 0
        End If

        ' The two-argument DownloadFile does not overwrite an existing file, so a leftover reply
        ' must be removed first.
        if my.computer.filesystem.FileExists(my.computer.filesystem.SpecialDirectories.Temp & "\i2trial.txt")Then
                       my.computer.filesystem.DeleteFile(my.computer.filesystem.SpecialDirectories.Temp & "\i2trial.txt")
        End If

        Dim gmd5 As Md5Hasher

        gmd5 = New Md5Hasher
        tsdlal = New HardwareFingerprint
        hdid = New HardwareFingerprint

        dhdid = hdid.Value("")

        dServerDate = DateTimeOffset.UtcNow.UtcDateTime.ToString
        ' The verification hash mixes fixed text, the current UTC date formatted as day,
        ' four-digit year and unpadded month, and the trial code. The server must echo it back for
        ' success.
        dvericode = gmd5.Value("<HASH_PREFIX_PLACEHOLDER>" & DateTimeOffset.UtcNow.UtcDateTime.ToString("dyyyyM") & "<HASH_SUFFIX_PLACEHOLDER>" & trialcode)
        ' The request carries the hash, the code, the hardware value and the UTC time as query
        ' parameters.
        dOutFile = "http://www.trialserver.example/trialreg/chktrial.php?ID=" & dvericode & "&a=" & trialcode & "&b=" & dhdid & "&c=" & dServerDate

        my.computer.network.DownloadFile(dOutFile, my.computer.filesystem.SpecialDirectories.Temp & "\i2trial.txt")

        If Err.Number <> 0 Then
            MsgBox("Error: " & Err.Description & vbCrLf & "Please try again later.", MsgBoxStyle.Exclamation, Application.ProductName)
            Return 0
        End If

        Dim sContent As String = My.Computer.FileSystem.ReadAllText(my.computer.filesystem.SpecialDirectories.Temp & "\i2trial.txt")
        Dim sContentArray() As String = Split(sContent, ";")

        If sContent = "" Then
            MsgBox("calriLix server error. Server responded zero information." & vbCrLf & "Please try again later." & vbCrLf & vbCrLf & _
            "Do contact us if you keep facing the same problem:" & vbCrLf & vbCrLf & pcbp.getBP(), MsgBoxStyle.Exclamation, Application.ProductName)
            Return 0
        End If

        If sContentArray(0) = "Error" Then

            ' When the third field is "2", the stored code is wiped. Returning 2 then sends the
            ' user to registration.
            If sContentArray(2) = "2" Then
                'trial code expired OR duplicate different computer
                DeleteRegister()
                Return 2
            End If

            MsgBox("Error: " & sContentArray(1) & vbCrLf & vbCrLf & _
            "Do contact us if you keep facing the same problem:" & vbCrLf & vbCrLf & pcbp.getBP(), MsgBoxStyle.Exclamation, Application.ProductName)

            Return 0
        ElseIf sContentArray(0) = "Success" Then
            ' Success counts only when the echoed hash matches the local one. A mismatch leaves
            ' this block without a Return statement.
            If sContentArray(1) = dvericode Then
                'VERIFIED TRIAL START/CONTINUE
                If sContentArray(3) = "replace" Then
                    ReplaceRegister(sContentArray(2))
                End If
                Return 1
            End If
        Else
            'new reginsert 
            If sContentArray(1) = "New" Then
                Return 2
            End If

            MsgBox("Server error: " & sContent & vbCrLf & vbCrLf & _
            "Please contact us to rectify this problem:" & vbCrLf & vbCrLf & pcbp.getBP(), MsgBoxStyle.Exclamation, Application.ProductName)

            Return 0

        End If

        ' This point is reached only by a success reply whose hash did not match, since every
        ' other path has already returned. The function then yields the Integer default of 0.
        If my.computer.filesystem.FileExists(my.computer.filesystem.SpecialDirectories.Temp & "\i2trial.txt")Then
            my.computer.filesystem.DeleteFile(my.computer.filesystem.SpecialDirectories.Temp & "\i2trial.txt")
        End If

    End Function

    ''' <summary>
    ''' This overwrites the Code column of every Register row inside a transaction, then stores the
    ''' same code through TrialValidator.
    ''' </summary>
    Private Sub ReplaceRegister(ByVal c2r As String)
        ChequeDB.BeginTrans()
        Dim cmd As ADODB.Command = New ADODB.Command
        cmd.ActiveConnection = ChequeDB
        cmd.CommandText = "UPDATE Register SET Code=?"
        ' The size stays at least 1, so an empty code gets size 1 while "ABCD" gets 4.
        cmd.Parameters.Append(cmd.CreateParameter("Code", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(c2r)), c2r))
        cmd.Execute()
        ChequeDB.CommitTrans()

        Dim i2 As TrialValidator

        i2 = New TrialValidator

        i2.setTrialCode(c2r)
        i2.storeRegistry()
    End Sub

    ''' <summary>
    ''' This removes the Register rows with a positive ID. The next start can then find the table
    ''' empty and show frmStart.
    ''' </summary>
    Private Sub DeleteRegister()
        ChequeDB.BeginTrans()
        ChequeDB.Execute("DELETE FROM Register WHERE ID > 0")
        ChequeDB.CommitTrans()
    End Sub

End Class
