' Handles closing and arrow-key input for the bank setup form. When an add or edit is in progress
' (a cancel button is visible), closing asks whether to save, and the form stays open if the user
' cancels or saving fails. After closing, frmMain is refreshed only when MakeChanges is set, and
' the form is then disposed. Arrow keys move the focused label one pixel while the first picture
' is visible.
Imports System.Drawing.Printing
Imports System.Math
Imports ADODB

Partial Public Class frmBankSetup
    Inherits System.Windows.Forms.Form

#Region " Bank Setup Form - All Controls "


#End Region

#Region " Control Event and Method "

#Region " Bank Setup Form - Form Initiation, Close and Exit "

    Private Sub frmBankSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If btnAddCancel.Visible = True Or btnEditCancel.Visible = True Then
            Select Case MsgBox("Save Bank's details before exit?", MsgBoxStyle.YesNoCancel, "Save Bank's Details")
                Case MsgBoxResult.Yes
                    ' SavingBank returning False keeps the form open, so unsaved details are not
                    ' lost.
                    e.Cancel = Not SavingBank()
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub frmBankSetup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If MakeChanges = True Then
            'pass all the value not value to frmMain
            frmMain.LoadBanksComboBox()
            frmMain.cboBanks.Text = cboBanks.Text
            frmMain.ShowChequeImage = chkShowChequeImage.Checked
            frmMain.ShowGridLine = chkDrawGrid.Checked
        End If

        Dispose(True)
    End Sub

    Private Sub frmBankSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'this two lines of statement, to enable use keyboard arrow key to move bank's column location
        'refer :  1)http://www.dreamincode.net/forums/showtopic4342.htm
        '         2)http://www.dreamincode.net/forums/showtopic8340.htm

        If CurrLabel.Focused = True And Pictures(0).Visible = True And _
        (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down) Then
            Select Case e.KeyCode
                ' Each key press moves one pixel, e.g. Left at Left=120 gives 119, Down at Top=40
                ' gives 41.
                Case Keys.Left
                    CurrLabel.Left -= 1
                Case Keys.Up
                    CurrLabel.Top -= 1
                Case Keys.Right
                    CurrLabel.Left += 1
                Case Keys.Down
                    CurrLabel.Top += 1
            End Select
            ' Both calls run after the move, so they receive the label's new position.
            PictureHandle(CurrLabel)
            ShowCoordinate(CurrLabel.Left, CurrLabel.Top, CurrLabel.Width)
        End If
    End Sub

#End Region

#End Region

End Class
