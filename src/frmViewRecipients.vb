' Shows the rows of the Recipients table in a three-column list view and lets the user add, edit
' or delete them. Loading builds the columns, then RefreshList fills the rows from the shared
' ChequeDB connection. Add and Edit hand off to frmAddRecipient, using a row's Name text as its
' key. Delete runs a parameterized DELETE inside a transaction and then refills the list. Closing
' disposes the form and has frmMain reload its recipient data.
Imports ADODB
Public Class frmViewRecipients
    Private Sub frmViewRecipients_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
        Call frmMain.LoadRecipient()
    End Sub

    Private Sub frmViewRecipients_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' AddColumns must run first, because RefreshList's two sub-items per row fill the Tel No
        ' and Email columns it creates.
        Call AddColumns()
        Call RefreshList()
    End Sub

    Private Sub lvRecipients_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvRecipients.ColumnClick
        ' Reordered once, with no sorter kept: RefreshList adds each row before its sub-items.
        Dim rows() As ListViewItem = lvRecipients.Items.Cast(Of ListViewItem).OrderBy(Function(i) i.SubItems(e.Column).Text).ToArray()
        lvRecipients.Items.Clear()
        lvRecipients.Items.AddRange(rows)
    End Sub

    Private Sub lvRecipients_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRecipients.DoubleClick
        ' The first column holds the Name, which is passed to the edit form.
        frmAddRecipient.EditRecipient(lvRecipients.SelectedItems(0).Text)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        frmAddRecipient.AddRecipient()
    End Sub


    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If lvRecipients.Items.Count > 0 Then
            ' When nothing is selected, the first row is chosen, so Edit has a target whenever the
            ' list has rows.
            If lvRecipients.SelectedItems.Count = 0 Then lvRecipients.Items(0).Selected = True 'Default selection [for us] :)
            frmAddRecipient.EditRecipient(lvRecipients.SelectedItems(0).Text)
        Else
            MsgBox("No recipient data available for edit.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lvRecipients.SelectedItems.Count = 0 Then
            MsgBox("Please select a recipient to delete.", MsgBoxStyle.Exclamation)
        Else
            If MsgBox("Are you sure you want to delete all the information of " & _
                      lvRecipients.SelectedItems(0).Text & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ChequeDB.BeginTrans()
                ' A failed delete rolls back at L0 and leaves the list as it was.
                On Error GoTo L0
                Dim cmd As New ADODB.Command
                cmd.ActiveConnection = ChequeDB
                cmd.CommandText = "DELETE FROM Recipients WHERE Name = ?"
                cmd.Parameters.Append(cmd.CreateParameter("Name", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, _
                                      Math.Max(1, Len(lvRecipients.SelectedItems(0).Text)), lvRecipients.SelectedItems(0).Text))
                cmd.Execute()
                ChequeDB.CommitTrans()
                ' The error trap ends after the commit, so an error from RefreshList is not routed
                ' to the rollback.
                On Error GoTo 0
                Call RefreshList()
            End If
        End If
        ' This keeps the normal path from falling into the rollback handler below.
        Exit Sub
L0:
        ChequeDB.RollbackTrans()
        MsgBox("Error #: " & Err.Number.ToString & vbNewLine & "Error Desc: " & Err.Description & vbNewLine & "Deleting Recipient", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


#Region "List View Handling"
    Private Sub AddColumns()
        Call lvRecipients.Columns.Clear()
        Call lvRecipients.Columns.Add("Name", 250, HorizontalAlignment.Left)
        Call lvRecipients.Columns.Add("Tel No", 100, HorizontalAlignment.Left)
        Call lvRecipients.Columns.Add("Email", 150, HorizontalAlignment.Left)
    End Sub

    Public Sub RefreshList()
        Dim rs As New Recordset
        With rs
            .Open("SELECT * FROM Recipients ORDER BY Name", ChequeDB, CursorTypeEnum.adOpenStatic)
            Call lvRecipients.Items.Clear()
            Do While .EOF = False
                ' The Name value becomes the item text that the edit and delete handlers read.
                Dim lvwItem As ListViewItem = lvRecipients.Items.Add(.Fields("Name").Value)
                lvwItem.SubItems.Add(.Fields("TelNo").Value)
                lvwItem.SubItems.Add(.Fields("Email").Value)
                .MoveNext()
            Loop
            .Close()
        End With
    End Sub
#End Region

End Class
