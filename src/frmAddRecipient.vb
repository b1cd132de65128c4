''' <summary>
''' One dialog serves three modes (update, add and edit), chosen by which public method the caller
''' uses. Each method sets intRecipientType, adjusts labels and layout, then shows the form modally.
''' btnSave_Click branches on that mode. Add checks that the name is non-empty and not already in
''' Recipients before inserting it. Update and edit rewrite the other fields of the row matched by
''' name. On close, only update mode writes the show-update checkbox back to frmMain, and every SQL
''' value passes through SqlText on the shared ChequeDB connection.
''' </summary>
Public Class frmAddRecipient
    ''' <summary>
    ''' The entry methods set this before ShowDialog, so Load, Save and FormClosed all see the same
    ''' mode; its default of 0 matches no constant, and Save then takes the update/edit branch.
    ''' </summary>
    Private intRecipientType As Integer
    Private Const UPDATE_RECIPIENT As Integer = 1
    Private Const ADD_RECIPIENT As Integer = 2
    Private Const EDIT_RECIPIENT As Integer = 3

    Private Sub frmAddRecipient_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only update mode shows the checkbox, so only that case copies it back; add and edit hide
        ' it and do nothing here.
        Select Case intRecipientType
            Case UPDATE_RECIPIENT
                frmMain.ShowUpdate = chkShowUpdate.Checked
            Case ADD_RECIPIENT
            Case EDIT_RECIPIENT
        End Select
        Me.Dispose()
    End Sub

    Private Sub frmAddRecipient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs inside ShowDialog, so in every mode the checkbox starts from frmMain.ShowUpdate,
        ' even when it is hidden.
        chkShowUpdate.Checked = frmMain.ShowUpdate
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo L0
        Dim rsRecipient As ADODB.Recordset
        ' True while this save's transaction is open, so that an error rolls it back.
        Dim blnTrans As Boolean

        If intRecipientType = ADD_RECIPIENT Then
            If txtName.Text = "" Then
                MsgBox("No emtpy recipient Name is allowed.", MsgBoxStyle.Exclamation)
                txtName.Focus()
                Return
            End If
            rsRecipient = New ADODB.Recordset
            With rsRecipient
                If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
                ' Duplicate check by exact name on a static cursor; EOF means no row has that name
                ' yet, so the insert may go ahead.
                .Open("SELECT * FROM Recipients WHERE Name = """ & SqlText(txtName.Text) & """", ChequeDB, ADODB.CursorTypeEnum.adOpenStatic)
                If .EOF Then
                    .Close()
                    ' blnTrans is set right after BeginTrans, so an error raised by the INSERT
                    ' makes L0 roll back, while an error in the lookup above leaves it False.
                    ChequeDB.BeginTrans()
                    blnTrans = True
                    ChequeDB.Execute("INSERT INTO Recipients (Name, StreetAddress, City, State, ZipCode, Country, TelNo, FaxNo, Email) VALUES (""" & SqlText(txtName.Text) & """, """ & _
                                      SqlText(txtAddress.Text) & """, """ & SqlText(txtCity.Text) & """, """ & SqlText(txtState.Text) & """, """ & SqlText(txtZipCode.Text) & """, """ & _
                                      SqlText(txtCountry.Text) & """, """ & SqlText(txtPhone.Text) & """, """ & SqlText(txtFax.Text) & """, """ & SqlText(txtEmail.Text) & """)")
                    ChequeDB.CommitTrans()
                    blnTrans = False

                    ' Reloads the recipients list so the new row appears there.
                    frmViewRecipients.RefreshList()
                Else
                    .Close()
                    MsgBox("Recipient name " & txtName.Text & " already exist.", MsgBoxStyle.Exclamation)
                    txtName.Focus()
                    Return
                End If
            End With
            rsRecipient = Nothing
        Else
            ' In update and edit modes the name box is disabled, so the WHERE clause targets the
            ' row the dialog was opened for, and the name itself is never changed.
            ChequeDB.BeginTrans()
            blnTrans = True
            ChequeDB.Execute("UPDATE Recipients SET StreetAddress = """ & SqlText(txtAddress.Text) & _
                                """, City = """ & SqlText(txtCity.Text) & """, State = """ & SqlText(txtState.Text) & _
                                """, ZipCode  = """ & SqlText(txtZipCode.Text) & """, Country = """ & _
                                SqlText(txtCountry.Text) & """, TelNo = """ & SqlText(txtPhone.Text) & """, FaxNo = """ & _
                                SqlText(txtFax.Text) & """, Email = """ & SqlText(txtEmail.Text) & """ WHERE Name = """ & SqlText(txtName.Text) & """")
            ChequeDB.CommitTrans()
            blnTrans = False

            ' Only edit mode refreshes the recipients list; update mode does not.
            If intRecipientType = EDIT_RECIPIENT Then
                frmViewRecipients.RefreshList()
            End If
        End If

        ' Close runs only on success; any error jumps to L0, which rolls back an open save, and
        ' the dialog stays open with the entered values.
        Me.Close()
        Exit Sub
L0:
        If blnTrans Then ChequeDB.RollbackTrans()
        ' The dialog stays open after this message, so the user can correct the values and save
        ' again.
        MsgBox("Error #: " & Err.Number.ToString & vbNewLine & "Error Desc: " & Err.Description & vbNewLine & "Saving Recipient", MsgBoxStyle.Exclamation)
    End Sub

    Public Sub UpdateRecipient(ByVal strName As String)
        ' Update mode keeps the checkbox and the original button layout, and only fixes the name.
        intRecipientType = UPDATE_RECIPIENT

        txtName.Text = strName
        txtName.Enabled = False
        picPanImage.Visible = True

        Me.ShowDialog()
    End Sub

    Public Sub AddRecipient()
        intRecipientType = ADD_RECIPIENT

        Me.Text = "ezyCheque: Add New Recipient"
        lblTitle.Text = "Add New Recipient"
        lblDescription.Text = "Add new recipient and his information"
        chkShowUpdate.Visible = False
        ' The buttons move up into the hidden checkbox's slot, and the form shrinks to match (the
        ' slot is read from the checkbox, as the form's scaling moves it).
        Me.Height -= btnSave.Top - chkShowUpdate.Top
        btnSave.Top = chkShowUpdate.Top
        btnCancel.Top = chkShowUpdate.Top

        picPanImage2.Visible = True
        txtName.Focus()

        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Edit mode loads the stored row into the text boxes before showing the form, so Save's UPDATE
    ''' writes back the edited values.
    ''' </summary>
    Public Sub EditRecipient(ByVal strName As String)
        On Error GoTo L0
        Dim RecipientRecord As ADODB.Recordset
        intRecipientType = EDIT_RECIPIENT

        Me.Text = "ezyCheque: Edit Recipient"
        lblTitle.Text = "Edit Recipient"
        lblDescription.Text = "Edit recipient's information"
        chkShowUpdate.Visible = False
        Me.Height -= btnSave.Top - chkShowUpdate.Top
        btnSave.Top = chkShowUpdate.Top
        btnCancel.Top = chkShowUpdate.Top

        txtName.Text = strName
        txtName.Enabled = False

        RecipientRecord = New ADODB.Recordset
        With RecipientRecord
            .Open("SELECT * FROM Recipients WHERE Name = """ & SqlText(txtName.Text) & """", ChequeDB, ADODB.CursorTypeEnum.adOpenStatic)
            ' With no row for the name, the method returns without ever calling ShowDialog.
            If .EOF Then
                MsgBox("No record found", MsgBoxStyle.Exclamation)
                .Close()
                Me.Close()
                Exit Sub
            End If

            ' A Null column cannot be converted to String, so the assignment fails, jumps to L0,
            ' and the dialog is not shown.
            txtAddress.Text = .Fields("StreetAddress").Value
            txtCity.Text = .Fields("City").Value
            txtState.Text = .Fields("State").Value
            txtZipCode.Text = .Fields("ZipCode").Value
            txtCountry.Text = .Fields("Country").Value
            txtPhone.Text = .Fields("TelNo").Value
            txtFax.Text = .Fields("FaxNo").Value
            txtEmail.Text = .Fields("Email").Value

            .Close()
        End With
        RecipientRecord = Nothing

        picPanImage.Visible = True

        Me.ShowDialog()
        Exit Sub
L0:
        ' Any error before ShowDialog ends here, after this message, without the dialog being
        ' shown.
        MsgBox("Error #: " & Err.Number.ToString & vbNewLine & "Error Desc: " & Err.Description & vbNewLine & "Edit Recipient", MsgBoxStyle.Exclamation)
    End Sub

    'Doubles the quote character so the value stays inside its SQL string literal
    Private Function SqlText(ByVal strValue As String) As String
        ' For example, a value holding one quote character gets two in its place, which the SQL
        ' string literal reads back as a single quote.
        Return Replace(strValue, """", """""")
    End Function
End Class
