Public Class frmLogin
    ''' <summary>
    ''' Starts at 1 on load and counts failed attempts: failures raise it to 2, 3, then 4, and at 4
    ''' the form closes, so three wrong passwords are allowed.
    ''' </summary>
    Private Counter As Integer
    ''' <summary>
    ''' Set before the dialog opens: 1 when shown by ShowLogin, 2 when shown by CheckAuthorization,
    ''' which changes what SuccessLogin does.
    ''' </summary>
    Private Type As Integer
    Private Success As Boolean
    ''' <summary>
    ''' True only while Control and Shift are held on the OK button, which switches ValidatePassword
    ''' into the reset path.
    ''' </summary>
    Private GotKey As Boolean

    Private Sub frmLogin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose(True)
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setup member variables.
        Counter = 1
        Success = False
        GotKey = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call ValidatePassword()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtUserID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = Keys.Return Then txtPass.Focus()
    End Sub

    Private Sub txtPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPass.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then Call ValidatePassword()
    End Sub

    Private Sub btnOK_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnOK.KeyDown
        If e.Control And e.Shift Then GotKey = True
    End Sub

    Private Sub btnOK_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnOK.KeyUp
        GotKey = False
    End Sub

    ''' <summary>
    ''' A Type 1 login opens frmMain; a Type 2 check records Success, which CheckAuthorization
    ''' returns after ShowDialog ends.
    ''' </summary>
    Private Sub SuccessLogin()
        If Type = 1 Then
            frmMain.Show()
        Else
            Success = True
        End If
        Me.Close()
    End Sub

    Private Sub FailLogin()
        MsgBox("Access Denied", MsgBoxStyle.Critical, "Login Error")
        Counter = Counter + 1
        If Counter > 3 Then
            Me.Close()
        Else
            txtPass.Text = ""
            txtPass.Focus()
        End If
    End Sub

    Private Sub ValidatePassword()
        Cursor.Current = Cursors.WaitCursor
        If GotKey Then
            ' Strips the listed delimiter characters from the form's Tag and compares the text
            ' from the 11th character onward; with 15 characters left, only the last 5 are
            ' matched.
            If Not (String.Compare(txtPass.Text, Mid(mCheque.RemoveDelimiters(CStr(Me.Tag), ",.;:!?/\<>()^#&%+-* "), 11)) = 0) Then
                Call FailLogin()
            Else
                ' Blanks pID in memory and in every usersinfo row, so later CheckAuthorization
                ' calls return True without showing the dialog.
                pID = ""
                ChequeDB.BeginTrans()
                ChequeDB.Execute("UPDATE usersinfo SET pID = """ & pID & """")
                ChequeDB.CommitTrans()
                MsgBox("Password reset successful", MsgBoxStyle.Exclamation)
                Call SuccessLogin()
            End If
        Else
            ' Plain path: the typed text must equal the stored pID exactly.
            If txtPass.Text = pID Then ' check password against existing user
                Call SuccessLogin()
            Else
                Call FailLogin()
            End If
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Sub ShowLogin()
        Type = 1
        'Shows the Login Form.
        ShowDialog()
    End Sub

    Function CheckAuthorization() As Boolean
        Type = 2
        ' Checks the password, if incorrect thrice then cancel login.
        If pID = "" Then
            Return True
        Else
            ShowDialog()
            Return Success
        End If
    End Function
End Class
