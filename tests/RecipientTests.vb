''' <summary>
''' The recipient list, opened from the main window, with its add, edit and delete dialogs. After
''' each step the list and the Recipients table must agree.
''' </summary>
Public Class RecipientTests
    ''' <summary>
    ''' Each Check call, and each column click in the sorting test, appends one entry, so a test
    ''' compares both how many steps there were and their order.
    ''' </summary>
    Private ReadOnly Steps As New List(Of String)

    ''' <summary>Opens the list from the main window and runs act on it, then closes it.</summary>
    Private Sub WithList(ByVal act As Action(Of frmViewRecipients))
        General.FirstTime = True
        Forms.frmMain.Show()
        ' The list closes even when act fails, so that a broken job fails instead of hanging.
        Later("frmViewRecipients", Sub(f)
                                         Try
                                             act(DirectCast(f, frmViewRecipients))
                                         Finally
                                             DirectCast(f, frmViewRecipients).btnClose.PerformClick()
                                         End Try
                                     End Sub)
        Forms.frmMain.btnRecipients.PerformClick()
    End Sub

    ''' <summary>Keeps what the list shows and what the table holds, each as Name,TelNo,Email rows.</summary>
    Private Sub Check(ByVal v As frmViewRecipients)
        ' The list is read in display order, but the table is read sorted by Name, so the two
        ' halves agree only while the list shows its rows by name. With Alice and Bob, both sides
        ' read Alice,222,Alice@mail;Bob,111,Bob@mail.
        Dim listed As New List(Of String)
        For Each item As ListViewItem In v.lvRecipients.Items
            listed.Add(item.Text & "," & item.SubItems(1).Text & "," & item.SubItems(2).Text)
        Next
        Dim stored As New List(Of String)
        Dim rs As New ADODB.Recordset
        rs.Open("SELECT Name, TelNo, Email FROM Recipients ORDER BY Name", General.ChequeDB)
        Do While Not rs.EOF
            stored.Add(rs.Fields(0).Value & "," & rs.Fields(1).Value & "," & rs.Fields(2).Value)
            rs.MoveNext()
        Loop
        ' An empty list and an empty table give just " | ", the step expected after the refused
        ' first add.
        Steps.Add(String.Join(";", listed) & " | " & String.Join(";", stored))
    End Sub

    Private Sub Add(ByVal v As frmViewRecipients, ByVal name As String, ByVal tel As String, Optional ByVal address As String = "")
        ' The email is built from the name, so Bob gets Bob@mail. If the dialog is still visible
        ' after Save, the save was turned down, and Cancel closes the dialog so that the Add click
        ' returns.
        Later("frmAddRecipient", Sub(f)
                                       Dim a As frmAddRecipient = DirectCast(f, frmAddRecipient)
                                       a.txtName.Text = name
                                       a.txtPhone.Text = tel
                                       a.txtEmail.Text = name & "@mail"
                                       a.txtAddress.Text = address
                                       a.btnSave.PerformClick()
                                       If a.Visible Then a.btnCancel.PerformClick()
                                   End Sub)
        v.btnAdd.PerformClick()
        Check(v)
    End Sub

    <Fact>
    Public Sub AddRefusesAnEmptyOrExistingName()
        FreshDb()
        ' A save the database refuses leaves nothing open: the adds after it last past a new start.
        Refuse("INSERT", "Recipients", "NEW.Name = 'Carol'")
        WithList(Sub(v)
                     Add(v, "Carol", "555")
                     Add(v, "Bob", "111", "1 High St")
                     Add(v, "Alice", "222")
                     Add(v, "bob", "333")
                     Add(v, "", "444")
                 End Sub)

        Dim both As String = "Alice,222,Alice@mail;Bob,111,Bob@mail"
        ' Five steps, one per Add: empty after the refused Carol, then Bob alone, then Alice and
        ' Bob, unchanged through the repeated bob and the empty name.
        Assert.Equal({" | ", "Bob,111,Bob@mail | Bob,111,Bob@mail", both & " | " & both, both & " | " & both, both & " | " & both}, Steps)
        Assert.Contains("refused", Messages(0))
        ' Only the refused and invalid adds show a box. The name check treats bob as a repeat of
        ' Bob.
        Assert.Equal({"Recipient name bob already exist.", "No emtpy recipient Name is allowed."}, Messages.Skip(1))
        ' The main window's recipient box is reloaded and holds only the two saved names.
        Assert.Equal({"Alice", "Bob"}, Forms.frmMain.cboRecipient.Items.Cast(Of String))
        ' After reopening, Bob's address and the count of two show that the saves were committed
        ' and that the refused Carol left no row.
        Reopen()
        Assert.Equal("1 High St", Scalar("SELECT StreetAddress FROM Recipients WHERE Name = 'Bob'"))
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM Recipients"))
    End Sub

    <Fact>
    Public Sub EditSavesTheChangesOfTheSelectedName()
        FreshDb()
        Sql("INSERT INTO Recipients (Name, StreetAddress, City, State, ZipCode, Country, TelNo, FaxNo, Email) VALUES ('Alice', '', '', '', '', '', '222', '', 'a@mail')")
        Sql("INSERT INTO Recipients (Name, StreetAddress, City, State, ZipCode, Country, TelNo, FaxNo, Email) VALUES ('Bob', '1 High St', 'Town', '', '', '', '111', '', 'b@mail')")
        ' The database refuses the first save; the second, corrected, lasts past a new start.
        Refuse("UPDATE", "Recipients", "NEW.TelNo = '000'")
        Dim shown As String = Nothing
        WithList(Sub(v)
                     ' The list is in name order, so item 1 is Bob.
                     v.lvRecipients.Items(1).Selected = True
                     Later("frmAddRecipient", Sub(f)
                                                    Dim a As frmAddRecipient = DirectCast(f, frmAddRecipient)
                                                    ' Read before any change, this shows that the dialog
                                                    ' opened filled with the selected row's fields.
                                                    shown = a.txtName.Text & "," & a.txtAddress.Text & "," & a.txtCity.Text
                                                    a.txtPhone.Text = "000"
                                                    a.btnSave.PerformClick()
                                                    a.txtPhone.Text = "999"
                                                    ' The trigger refuses the first Save and the dialog
                                                    ' stays open, so the second Save, with 999, goes
                                                    ' through. The handler never presses Cancel, so a
                                                    ' lasting save must close the dialog.
                                                    a.btnSave.PerformClick()
                                                End Sub)
                     v.btnEdit.PerformClick()
                     Check(v)
                 End Sub)

        Assert.Equal("Bob,1 High St,Town", shown)
        Dim rows As String = "Alice,222,a@mail;Bob,999,b@mail"
        Assert.Equal({rows & " | " & rows}, Steps)
        ' Only the refusal shows a box; the lasting save shows none.
        Assert.Contains("refused", Messages.Single())
        Reopen()
        Assert.Equal("999", Scalar("SELECT TelNo FROM Recipients WHERE Name = 'Bob'"))
    End Sub

    <Fact>
    Public Sub DeleteAsksRemovesTheRowAndTheMainWindowReloads()
        FreshDb()
        Sql("INSERT INTO Recipients (Name, StreetAddress, City, State, ZipCode, Country, TelNo, FaxNo, Email) VALUES ('Alice', '', '', '', '', '', '222', '', 'a@mail')")
        Sql("INSERT INTO Recipients (Name, StreetAddress, City, State, ZipCode, Country, TelNo, FaxNo, Email) VALUES ('Bob', '', '', '', '', '', '111', '', 'b@mail')")
        Sql("INSERT INTO Recipients (Name, StreetAddress, City, State, ZipCode, Country, TelNo, FaxNo, Email) VALUES ('Carol', '', '', '', '', '', '333', '', 'c@mail')")
        ' The database refuses to delete Carol; the delete of Alice after it lasts past a new start.
        Refuse("DELETE", "Recipients", "OLD.Name = 'Carol'")
        WithList(Sub(v)
                     v.lvRecipients.Items(2).Selected = True
                     ' Each answer is queued just before its Delete, for the confirmation that
                     ' click shows. The refusal box after Carol's Yes has no handler, so the
                     ' ticker answers it OK.
                     Answer(DialogResult.Yes)
                     v.btnDelete.PerformClick()
                     v.lvRecipients.Items(0).Selected = True
                     ' No keeps Alice, so the first Check still sees all three rows.
                     Answer(DialogResult.No)
                     v.btnDelete.PerformClick()
                     Check(v)
                     Answer(DialogResult.Yes)
                     v.btnDelete.PerformClick()
                     Check(v)
                 End Sub)

        Dim all As String = "Alice,222,a@mail;Bob,111,b@mail;Carol,333,c@mail", left As String = "Bob,111,b@mail;Carol,333,c@mail"
        ' All three rows remain after the refused and the declined deletes; then only Bob and
        ' Carol remain once Alice is gone.
        Assert.Equal({all & " | " & all, left & " | " & left}, Steps)
        Assert.Equal("Are you sure you want to delete all the information of Carol?", Messages(0))
        Assert.Contains("refused", Messages(1))
        Assert.Equal({"Are you sure you want to delete all the information of Alice?", "Are you sure you want to delete all the information of Alice?"}, Messages.Skip(2))
        Assert.Equal({"Bob", "Carol"}, Forms.frmMain.cboRecipient.Items.Cast(Of String))
        Reopen()
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM Recipients"))
    End Sub

    <Fact>
    Public Sub AColumnClickOrdersTheRowsByThatColumn()
        FreshDb()
        ' The rows go in out of order, with telephone numbers that sort the opposite way from the
        ' names.
        For Each row As String In {"'Carol', '111'", "'Alice', '333'", "'Bob', '222'"}
            Sql("INSERT INTO Recipients (Name, TelNo, StreetAddress, City, State, ZipCode, Country, FaxNo, Email) VALUES (" & row & ", '', '', '', '', '', '', '')")
        Next
        WithList(Sub(v)
                     For Each column As Integer In {1, 0}
                         ' OnColumnClick is protected, so it is called through reflection, as a
                         ' header click would raise it.
                         v.lvRecipients.GetType().GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(v.lvRecipients, {New ColumnClickEventArgs(column)})
                         Steps.Add(String.Join(",", v.lvRecipients.Items.Cast(Of ListViewItem).Select(Function(i) i.Text)))
                     Next
                 End Sub)

        ' Column 1 orders by telephone, 111, 222, 333, which gives Carol, Bob, Alice; column 0
        ' then orders by name.
        Assert.Equal({"Carol,Bob,Alice", "Alice,Bob,Carol"}, Steps)
    End Sub
End Class
