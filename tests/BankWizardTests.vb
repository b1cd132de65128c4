Imports System.Reflection

''' <summary>The bank setup wizard as frmBankSetup opens it: Add (template, by hand) and Edit Wizard.</summary>
Public Class BankWizardTests
    ''' <summary>Opens frmBankSetup on a fresh database, whose folder it returns; with a bank, adds it from the template first.</summary>
    Private Shared Function Start(Optional ByVal code As String = Nothing) As String
        ' The folder of the fresh database is returned so that Committed can later open its own
        ' connection to chequedb.mdb there.
        Dim dir As String = FreshDb()
        ' MScale 567 is twips per centimetre, so wizard sizes in centimetres map to twips: the
        ' template's 11520 by 5760 print as 20.32 by 10.16 CM, and a manual 18 by 8 is stored as
        ' 10206 by 4536.
        mGraphic.MScale = 567
        Forms.frmMain.chequeMeasurement = 1
        Forms.frmMain.DateFormat = "d/M/yyyy"
        Forms.frmBankSetup.Show()
        ' With a code, the bank is added from Default.ebf through the full Add path, so the test
        ' starts with one committed bank under that code.
        If code IsNot Nothing Then Wizard(Sub(w)
                                              Page1(w, "First Bank", code)
                                              w.lbTemplateFile.SelectedItem = "Default.ebf"
                                              w.btnNext.PerformClick()
                                              NextToFinish(w)
                                          End Sub, Forms.frmBankSetup.btnAdd)
        Return dir
    End Function

    ''' <summary>
    ''' The handler is registered before the opener is clicked, because that click is what opens the
    ''' wizard.
    ''' </summary>
    Private Shared Sub Wizard(act As Action(Of frmBankSetupWizard), opener As Button)
        Later("frmBankSetupWizard", Sub(f)
                                         act(CType(f, frmBankSetupWizard))
                                         ' The wizard is closed here when the action leaves it
                                         ' open, for example after a refused Finish.
                                         If Not f.IsDisposed Then f.Close()
                                     End Sub)
        opener.PerformClick()
    End Sub

    Private Shared Sub Page1(w As frmBankSetupWizard, name As String, code As String)
        w.txtBankName.Text = name
        w.txtBankCode.Text = code
        w.txtChequeNo.Text = "100001"
        w.btnNext.PerformClick()
    End Sub

    Private Shared Sub NextToFinish(w As frmBankSetupWizard)
        ' Next is clicked up to five times and only while enabled, so this works from any page and
        ' stops early on the last one before Finish.
        For page As Integer = 1 To 5
            If w.btnNext.Enabled Then w.btnNext.PerformClick()
        Next
        w.btnFinish.PerformClick()
    End Sub

    ''' <summary>
    ''' Finishes while the bank table refuses the save (as a constraint does), then once it takes
    ''' it again; True when the wizard stayed open after the refusal.
    ''' </summary>
    Private Shared Function FinishAfterARefusal(w As frmBankSetupWizard, statement As String) As Boolean
        ' The trigger condition "1" refuses every statement of that kind, so the first Finish is
        ' bound to fail.
        Refuse(statement, "BankDetails", "1")
        NextToFinish(w)
        ' Visibility is read while the refusal still holds, before the retry below.
        FinishAfterARefusal = w.Visible
        ' The trigger name is built from the same statement and table that Refuse was given, so
        ' only this refusal is dropped and the retry can save.
        Sql("DROP TRIGGER refuse" & statement & "BankDetails")
        ' The retry happens only if the wizard stayed open; if it closed, there is nothing left to
        ' finish.
        If w.Visible Then w.btnFinish.PerformClick()
    End Function

    ''' <summary>A column of the bank as a connection of its own reads it, so only what was committed.</summary>
    Private Shared Function Committed(dir As String, column As String, code As String) As Object
        Dim db As New ADODB.Connection With {.ConnectionString = "data source=" & dir & "\chequedb.mdb"}
        db.Open()
        Dim rs As New ADODB.Recordset
        rs.Open("SELECT " & column & " FROM BankDetails WHERE BankCode = '" & code & "'", db)
        ' EOF means no row has that code, which gives Nothing instead of an error.
        Committed = If(rs.EOF, Nothing, rs.Fields(0).Value)
        db.Close()
    End Function

    <Fact>
    Public Sub AddFromTheTemplatePrintsAMockChequeAndASample()
        Start()
        Dim f = Forms.frmBankSetup, since = Date.Now, templates As String = ""
        ' With no bank yet, Edit and Delete are disabled; they become enabled once the add
        ' commits.
        Assert.False(f.btnEdit.Enabled OrElse f.btnDelete.Enabled)
        Wizard(Sub(w)
                   Page1(w, "First Bank", "FB")
                   ' The template list is captured on page 2, before one is chosen; Default.ebf is
                   ' expected to be the only entry.
                   templates = String.Join(";", w.lbTemplateFile.Items.Cast(Of Object))
                   w.lbTemplateFile.SelectedIndex = 0
                   w.btnNext.PerformClick()
                   ' Of the two placements, only the one pressed last can show in the stored
                   ' ChequeTop and ChequeLeft.
                   w.btnTopRight.PerformClick()
                   w.btnPrintMockCheque.PerformClick()
                   w.btnPrintSample.PerformClick()
                   w.btnBottomLeft.PerformClick()
                   NextToFinish(w)
               End Sub, f.btnAdd)

        Assert.Equal("Default.ebf", templates)
        Assert.Equal("FB - First Bank", f.cboBanks.Text)
        Assert.True(f.btnEdit.Enabled AndAlso f.btnDelete.Enabled)
        f.btnEdit.PerformClick()
        ' AccNo is edited outside the wizard, through Edit and Save on frmBankSetup.
        f.txtAccNo.Text = "12-345"
        f.btnSave.PerformClick()
        Assert.Equal("12-345", Scalar("SELECT AccNo FROM BankDetails WHERE BankCode = 'FB'"))
        Assert.Equal({11520L, 5760L, 11102L, 0L, 600L, 6930L}, {"ChequeWidth", "ChequeHeight", "ChequeTop", "ChequeLeft", "RecipientLeft", "SDateM1Left"}.Select(Function(c) CLng(Scalar("SELECT " & c & " FROM BankDetails WHERE BankCode = 'FB'"))))
        ' 5760 / 567 = 10.16 and 11520 / 567 = 20.317, which the mock cheque rounds to 20.32.
        Assert.Contains("Cheque Height: 10.16 CM Cheque Width: 20.32 CM", Printed(since, "First Bank (FB)"))
        Assert.Contains("ONE HUNDRED TWENTY THREE MILLION", Printed(since, "CHEQUE WRITER"))
    End Sub

    <Fact>
    Public Sub AddByHandWithItsOwnSizeAndAMovedFieldAfterARepeatedCodeIsRefused()
        ' FB already exists, so the first Finish with code FB must be rejected as a duplicate.
        Dim dir = Start("FB")
        Dim since = Date.Now, backToPage1, openAfterRefusal As Boolean, culture = Threading.Thread.CurrentThread.CurrentCulture
        ' A culture with a decimal comma, and a font size with a fraction.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Wizard(Sub(w)
                       Page1(w, "Second Bank", "FB")
                       ' Manual sizing replaces the template size: 18 × 567 = 10206 and 8 × 567 =
                       ' 4536 twips are checked in the saved row.
                       w.radio2SelectManual.Checked = True
                       w.txtChequeWidth.Value = 18
                       w.txtChequeHeight.Value = 8
                       w.btnNext.PerformClick()
                       ' Labels(1) is the recipient field; its saved RecipientLeft and
                       ' RecipientTop reflect the drag and the arrow key.
                       Dim recipient = w.Labels(1)
                       recipient.Font = New Drawing.Font("Arial", 8.25F)
                       Drag(recipient, 5, 5, 35, 15)
                       ' OnKeyDown is protected, so it is reached through reflection to give the
                       ' form a Right arrow as a key press would.
                       w.GetType().GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, {New KeyEventArgs(Keys.Right)})
                       w.btnPrintFieldsSample.PerformClick()
                       w.btnPrintRuler.PerformClick()
                       ' This Finish meets the duplicate FB and sends the wizard back to page 1,
                       ' which backToPage1 records through txtBankName's visibility.
                       NextToFinish(w)
                       backToPage1 = w.txtBankName.Visible
                       ' With a unique code, the next Finish reaches the database and meets the
                       ' INSERT refusal first.
                       w.txtBankCode.Text = "SB"
                       openAfterRefusal = FinishAfterARefusal(w, "INSERT")
                   End Sub, Forms.frmBankSetup.btnAdd)
        Finally
            ' The culture is restored in Finally so that a failure inside the wizard does not
            ' leave de-DE for later tests.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try

        Assert.True(backToPage1)
        Assert.True(openAfterRefusal)
        Assert.Contains(Messages, Function(m) m.EndsWith("Add Bank"))
        Assert.Equal("Second Bank", Committed(dir, "BankName", "SB"))
        Assert.Contains("Bank Code already exist. Please re-type again.", Messages)
        Assert.Equal("SB - Second Bank", Forms.frmBankSetup.cboBanks.Text)
        Assert.Equal({10206L, 4536L, 1065L, 1590L}, {"ChequeWidth", "ChequeHeight", "RecipientLeft", "RecipientTop"}.Select(Function(c) CLng(Scalar("SELECT " & c & " FROM BankDetails WHERE BankCode = 'SB'"))))
        Assert.Equal("First Bank", Scalar("SELECT BankName FROM BankDetails WHERE BankCode = 'FB'"))
        ' The samples were printed before the code was changed, so their heading still names FB.
        Assert.Contains("Hold both cheque and paper up to a light source", Printed(since, "Second Bank (FB) - Sample Output"))
        Assert.Contains("Measure the words accordingly.", Printed(since, "Cut the dotted line with a small knife."))
    End Sub

    <Fact>
    Public Sub EditWizardUpdatesTheBank()
        Dim dir = Start("FB")
        ' The image gets a unique temp name so that its deletion can be checked without touching
        ' other files.
        Dim png = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png"), shown, openAfterRefusal As Boolean
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Using b As New Drawing.Bitmap(8, 4)
            b.Save(png)
        End Using
        ' ImagePath is set before the Edit Wizard opens, which gives the bank a cheque image to
        ' show, hide and delete.
        Forms.frmBankSetup.ImagePath = png
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Wizard(Sub(w)
                       w.txtBankName.Text = "Renamed Bank"
                       w.btnNext.PerformClick()
                       w.btnNext.PerformClick()
                       ' Unchecking must clear picCheque and checking again must restore it; shown
                       ' holds both results.
                       w.chkShowChequeImage.Checked = False
                       shown = w.picCheque.Image Is Nothing
                       w.chkShowChequeImage.Checked = True
                       shown = shown AndAlso w.picCheque.Image IsNot Nothing
                       ' The Yes answer is queued before the delete click; afterwards
                       ' ChequeImgPath is empty and the file is gone.
                       Answer(DialogResult.Yes)
                       w.btnDeleteImage.PerformClick()
                       w.Labels(1).Font = New Drawing.Font("Arial", 8.25F)
                       w.btnNext.PerformClick()
                       w.btn4Down.PerformClick()
                       w.btnNext.PerformClick()
                       w.cboSecureStyle.SelectedIndex = 2
                       openAfterRefusal = FinishAfterARefusal(w, "UPDATE")
                   End Sub, Forms.frmBankSetup.btnEditWizard)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try

        Assert.True(shown)
        Assert.True(openAfterRefusal)
        Assert.Contains(Messages, Function(m) m.EndsWith("Save Bank"))
        Assert.Equal("Renamed Bank", Committed(dir, "BankName", "FB"))
        Assert.Equal("", Scalar("SELECT ChequeImgPath FROM BankDetails"))
        Assert.False(File.Exists(png))
        Assert.Equal("FB - Renamed Bank", Forms.frmBankSetup.cboBanks.Text)
        ' One row shows that the Edit Wizard updated FB instead of inserting a second bank.
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM BankDetails"))
        ' ChequeWidth and RecipientLeft keep the template's 11520 and 600, SecureStyle follows
        ' index 2 of cboSecureStyle, and ChequeTop follows btn4Down.
        Assert.Equal({11520L, 57L, 2L, 600L}, {"ChequeWidth", "ChequeTop", "SecureStyle", "RecipientLeft"}.Select(Function(c) CLng(Scalar("SELECT " & c & " FROM BankDetails"))))
    End Sub
End Class
