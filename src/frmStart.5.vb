' Copies data from an older installation's Access database into the open ChequeDB connection, and
' saves the contact form's fields to it. CheckOldVersion reads the old file through its own ADODB
' connection in three passes. Company names go to Recipients, the first Settings row goes to the
' current user's registry and the company name box, and bank cheque layouts go to BankDetails.
' Each of the two insert passes runs in its own ChequeDB transaction. SqlText escapes every text
' value spliced into the generated SQL, both in the import and in SaveUserContact.
Imports ADODB
Imports System.Management

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Turns a field or text value into the body of a double-quoted Jet SQL literal. Nothing and
    ''' DBNull both become an empty string, and each embedded quote is doubled so it stays inside
    ''' the literal, e.g. ab"c becomes ab""c.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return Replace(CStr(value), """", """""")
    End Function

    ''' <summary>
    ''' Imports the old database into ChequeDB only if the old file exists and the user answers Yes.
    ''' Any error jumps to the handler, which rolls back the block in progress, closes the old
    ''' database and skips the remaining steps. Blocks already committed stay committed.
    ''' </summary>
    Private Sub CheckOldVersion()
        Dim rst As ADODB.Recordset
        Dim vcn As ADODB.Connection
        Dim strTmp, strReport As String
        Dim loi, lmaxBanks As Integer
        ' Set True just after each BeginTrans and back to False after its CommitTrans, so the
        ' handler rolls back only while a ChequeDB transaction is actually open.
        Dim blnTrans As Boolean
        On Error GoTo CheckOldVersion_Error
        ' The old database is looked for only at this fixed path under the Program Files folder.
        ' When the file is absent, or the user answers No, the routine returns at Exit Sub without
        ' touching anything.
        strTmp = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\ezyCheque Lite\chequedb.mdb"
        If My.Computer.FileSystem.FileExists(strTmp) = True Then
            If MsgBox("A previous version of ezyCheque is installed in this computer. Do you want to import the data from the previous version?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                vcn = New Connection
                With vcn
                    ' The Jet 4.0 OLE DB provider opens the old .mdb, with the database password
                    ' passed as an extra provider property.
                    .Provider = "microsoft.jet.oledb.4.0;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
                    .ConnectionString = "data source=" & strTmp
                    .Open()
                End With
                rst = New Recordset
                'Get Company Recipient Name
                With rst
                    ' A static cursor gives a snapshot of the table that EOF and MoveNext walk in
                    ' order; an empty table leaves the loop at once and commits an empty
                    ' transaction.
                    .Open("SELECT * FROM Company", vcn, CursorTypeEnum.adOpenStatic)
                    ChequeDB.BeginTrans()
                    blnTrans = True
                    Do Until .EOF
                        ' Each Company row becomes one new recipient; only Name is carried over,
                        ' and every other column gets an empty string.
                        ChequeDB.Execute("INSERT INTO Recipients (Name, StreetAddress, City, State, ZipCode, Country, TelNo, FaxNo, Email) VALUES (""" & SqlText(.Fields("Name").Value) & """, """", """", """", """", """", """", """", """")")
                        .MoveNext()
                    Loop
                    ChequeDB.CommitTrans()
                    blnTrans = False
                    .Close()
                End With
                'Get settings
                With rst
                    .Open("SELECT * FROM Settings", vcn, CursorTypeEnum.adOpenStatic)
                    ' Only the first Settings row is read; an empty table leaves the registry and
                    ' txtCoName unchanged.
                    If .EOF <> True Then
                        Dim mkey As Microsoft.Win32.RegistryKey
                        mkey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)
                        ' OpenSubKey returns Nothing when the key is missing, so it is created and
                        ' then reopened with write access before any SetValue call.
                        If mkey Is Nothing Then My.Computer.Registry.CurrentUser.CreateSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings") : mkey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)
                        ' Every lowercase m becomes M, because .NET format strings read M as month
                        ' and m as minutes, e.g. dd/mm/yyyy becomes dd/MM/yyyy.
                        mkey.SetValue("DateFormat", Replace(.Fields("DateFormat").Value, "m", "M")) 'Short Date Format
                        mkey.SetValue("WordCase", .Fields("WordCase").Value) 'Word Case
                        mkey.SetValue("ClearFields", .Fields("ClearData").Value) 'Clear user record?
                        mkey.SetValue("AlertUser", .Fields("AlertUser").Value) 'Alert Months
                        ' Prefills the company name box, so a later SaveUserContact writes this
                        ' value as CoName.
                        txtCoName.Text = .Fields("RegisterUser").Value 'Register User
                    End If
                    .Close()
                End With
                'Start: Imports Banks 
                lmaxBanks = 0
                strReport = ""
                With rst
                    .Open("SELECT * FROM BankCheque", vcn, CursorTypeEnum.adOpenStatic)
                    ChequeDB.BeginTrans()
                    blnTrans = True
                    ' lmaxBanks counts inserted rows. The loop stops at the end of the table or
                    ' after the eleventh row, whichever comes first.
                    Do Until .EOF Or lmaxBanks >= 11
                        ' An Orientation of "L" maps to 1; any other value maps to 0.
                        If .Fields("Orientation").Value = "L" Then loi = 1 Else loi = 0
                        ' strTmp no longer holds the old path, which is not needed again. It now
                        ' carries the amount language: 1 maps to "English", and any other value to
                        ' "B. Malaysia".
                        If .Fields("AmountLanguage").Value = 1 Then strTmp = "English" Else strTmp = "B. Malaysia"
                        ' Branch and ChequeImgPath are inserted empty and the run number starts at
                        ' "100000". The memo and security columns get fixed defaults: memo off at
                        ' 240, 3675, 6045 in Arial 10, with "*" as the secure character, and the
                        ' paper as the upgrade gives existing banks: no source, A4. Numeric
                        ' layout fields are inserted unquoted, straight from the old row; font
                        ' sizes go through Str, so 8.25 keeps its point whatever the culture.
                        ChequeDB.Execute("INSERT INTO BankDetails (BankName, BankCode, AccNo, Branch, BankAdd, ChequeRunNo, Notes, AmountLanguage, ChequeImgPath, PrinterName, Orientation, ChequeWidth, ChequeHeight, ChequeTop, ChequeLeft, DateType, DateLeft, DateTop, DateWidth, DateFont, DateFontSize, DateFontStyle, RecipientLeft, RecipientTop, RecipientWidth, RecipientFont, RecipientFontSize, RecipientFontStyle, AmountLeft, AmountTop, AmountWidth, AmountFont, AmountFontSize, AmountFontStyle, Word1Left, Word1Top, Word1Width, Word1Font, Word1FontSize, Word1FontStyle, Word2Left, Word2Top, Word2Width, Word2Font, Word2FontSize, Word2FontStyle, SDateD1Left, SDateD1Top, SDateD1Width, SDateD2Left, SDateD2Top, SDateD2Width, SDateM1Left, SDateM1Top, SDateM1Width, SDateM2Left, SDateM2Top, SDateM2Width, SDateY1Left, SDateY1Top, SDateY1Width, SDateY2Left, SDateY2Top, SDateY2Width, SDateY3Left, SDateY3Top, SDateY3Width, SDateY4Left, SDateY4Top, SDateY4Width, SDateFont, SDateFontSize, SDateFontStyle, PrintMemo, MemoLeft, MemoTop, MemoWidth, MemoFont, MemoFontSize, MemoFontStyle, SecureStyle, SecureChar, PrinterPaperSource, PrinterPaperSize) VALUES (""" & SqlText(.Fields("BankName").Value) & """, """ & SqlText(.Fields("BankCode").Value) & """, """ & SqlText(.Fields("AccNo").Value) & """, " & """""" & ", """ & SqlText(.Fields("BankAdd").Value) & """, """ & "100000" & """, """ & SqlText(.Fields("Notes").Value) & """, """ & strTmp & """, """ & """, """ & SqlText(.Fields("PrinterName").Value) & """, " & loi & ", " & .Fields("ChequeWidth").Value & ", " & .Fields("ChequeHeight").Value & ", " & .Fields("ChequeTop").Value & ", " & .Fields("ChequeLeft").Value & ", " & .Fields("DateType").Value & ", " & .Fields("DateLeft").Value & ", " & .Fields("DateTop").Value & ", " & .Fields("DateWidth").Value & ", """ & SqlText(.Fields("DateFont").Value) & """, " & Str(.Fields("DateFontSize").Value) & ", " & .Fields("DateFontStyle").Value & ", " & .Fields("RecipientLeft").Value & ", " & .Fields("RecipientTop").Value & ", " & .Fields("RecipientWidth").Value & ", """ & SqlText(.Fields("RecipientFont").Value) & """, " & Str(.Fields("RecipientFontSize").Value) & ", " & .Fields("RecipientFontStyle").Value & ", " & .Fields("AmountLeft").Value & ", " & .Fields("AmountTop").Value & ", " & .Fields("AmountWidth").Value & ", """ & SqlText(.Fields("AmountFont").Value) & """, " & Str(.Fields("AmountFontSize").Value) & ", " & .Fields("AmountFontStyle").Value & ", " & .Fields("Word1Left").Value & ", " & .Fields("Word1Top").Value & ", " & .Fields("Word1Width").Value & ", """ & SqlText(.Fields("Word1Font").Value) & """, " & Str(.Fields("Word1FontSize").Value) & ", " & .Fields("Word1FontStyle").Value & ", " & .Fields("Word2Left").Value & ", " & .Fields("Word2Top").Value & ", " & .Fields("Word2Width").Value & ", """ & SqlText(.Fields("Word2Font").Value) & """, " & Str(.Fields("Word2FontSize").Value) & ", " & .Fields("Word2FontStyle").Value & ", " & .Fields("SDateD1Left").Value & ", " & .Fields("SDateD1Top").Value & ", " & .Fields("SDateD1Width").Value & ", " & .Fields("SDateD2Left").Value & ", " & .Fields("SDateD2Top").Value & ", " & .Fields("SDateD2Width").Value & ", " & .Fields("SDateM1Left").Value & ", " & .Fields("SDateM1Top").Value & ", " & .Fields("SDateM1Width").Value & ", " & .Fields("SDateM2Left").Value & ", " & .Fields("SDateM2Top").Value & ", " & .Fields("SDateM2Width").Value & ", " & .Fields("SDateY1Left").Value & ", " & .Fields("SDateY1Top").Value & ", " & .Fields("SDateY1Width").Value & ", " & .Fields("SDateY2Left").Value & ", " & .Fields("SDateY2Top").Value & ", " & .Fields("SDateY2Width").Value & ", " & .Fields("SDateY3Left").Value & ", " & .Fields("SDateY3Top").Value & ", " & .Fields("SDateY3Width").Value & ", " & .Fields("SDateY4Left").Value & ", " & .Fields("SDateY4Top").Value & ", " & .Fields("SDateY4Width").Value & ", """ & SqlText(.Fields("SDateFont").Value) & """, " & Str(.Fields("SDateFontSize").Value) & ", " & .Fields("SDateFontStyle").Value & ", " & "FALSE" & ", " & "240" & ", " & "3675" & ", " & "6045" & ", " & """Arial""" & ", " & "10" & ", " & "0" & ", " & "0" & ", " & """*"", """", ""A4"")")
                        .MoveNext()
                        lmaxBanks = lmaxBanks + 1
                    Loop
                    ChequeDB.CommitTrans()
                    blnTrans = False
                    ' Counts above 2 add the trial-version note, e.g. 5 imported banks shows the
                    ' total 5 followed by that note, while 2 or fewer shows the total alone.
                    If lmaxBanks > 2 Then
                        strReport = vbCrLf & "- Please note that Trial Version can only view 2 banks' record." & vbCrLf & "Please purchase the Full Version to enable all."
                        If lmaxBanks > 11 Then
                            strReport = strReport & vbCrLf & "- Not all bank's record are imported due to new version limitation of 10 banks per license."
                        End If
                    End If
                    ' The total is shown even when it is zero.
                    MsgBox("Total banks record(s) imported: " & lmaxBanks & strReport, vbExclamation)
                    .Close()
                End With
                'End: Import Banks
                vcn.Close()
                vcn = Nothing
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
        End If
        ' Keeps the normal path from falling into the error handler below.
        Exit Sub
CheckOldVersion_Error:
        ' The handler runs for an error raised anywhere above, including during the Settings pass,
        ' which has no transaction of its own. Registry values already written there are not
        ' undone.
        If blnTrans Then ChequeDB.RollbackTrans()
        If vcn IsNot Nothing AndAlso vcn.State = ObjectStateEnum.adStateOpen Then vcn.Close()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' Err still holds the failing call's number and description here. After the message the
        ' sub ends, so later passes are not attempted.
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Importing the previous version.", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Writes every contact box on the form into the UserContact row whose ID is CompID, inside a
    ''' ChequeDB transaction, and always clears LogoDir to an empty string. CompID is spliced in
    ''' unquoted as a number. If no row has that ID, the UPDATE changes nothing and the commit still
    ''' succeeds.
    ''' </summary>
    Private Sub SaveUserContact()
        With ChequeDB
            .BeginTrans()
            .Execute("UPDATE UserContact SET FirstName = """ & SqlText(txtFirstName.Text) & """, LastName = """ & SqlText(txtLastName.Text) & """, CoName = """ & SqlText(txtCoName.Text) & """, CoAddress1 = """ & SqlText(txtCoAddress1.Text) & """, CoAddress2 = """ & SqlText(txtCoAddress2.Text) & """, CoCity = """ & SqlText(txtCoCity.Text) & """, CoState = """ & SqlText(txtCoState.Text) & """, CoPostcode = """ & SqlText(txtCoPostcode.Text) & """, CoCountry = """ & SqlText(cboCoCountry.Text) & """, CoTel = """ & SqlText(txtCoTel.Text) & """, CoFax = """ & SqlText(txtCoFax.Text) & """, CoEmail = """ & SqlText(txtCoEmail.Text) & """, LogoDir = """" WHERE ID = " & CompID)
            .CommitTrans()
        End With
    End Sub

    ''' <summary>
    ''' Hands the contact page address to Process.Start, which lets the shell open it in the default
    ''' browser.
    ''' </summary>
    Private Sub lnkcalriLixContactUs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkcalriLixContactUs.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor-site.example/contactus.php")
    End Sub

End Class
