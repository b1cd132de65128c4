Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: a fresh copy of the built database opened as the program opens it, the program's
''' default form instances, and answers for the dialogs the program shows while a test waits.
''' </summary>
Friend Module Ui
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Handlers As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private WithEvents Ticker As Timer

    Public ReadOnly Property Forms As ezyCheque_Lite_Edition_2.My.MyProject.MyForms
        Get
            Return ezyCheque_Lite_Edition_2.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Copies the built database into a new folder, points the DataDir setting at it and opens it
    ''' with General.OpenChequeDB, as a start that is not the first; upgraded also runs General.CheckDatabaseVersion.
    ''' </summary>
    Public Function FreshDb(Optional ByVal upgraded As Boolean = True) As String
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        ' Every test begins with new default instances, as a new start of the program does.
        For Each p As PropertyInfo In Forms.GetType().GetProperties()
            If GetType(Form).IsAssignableFrom(p.PropertyType) Then p.SetValue(Forms, Nothing)
        Next
        Messages.Clear()
        Handlers.Clear()
        General.FirstTime = False
        mString.CachedCode = 0 ' the trial count at its default; a test of the refusal sets it to -1
        Dim dir As String = Path.Combine(Path.GetTempPath(), "ezyTest" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "chequedb.base.mdb"), Path.Combine(dir, "chequedb.mdb"))
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(General.RegAdd_Set)
            key.SetValue("DataDir", dir)
        End Using
        If General.ChequeDB IsNot Nothing Then General.ChequeDB.Close()
        Assert.Equal(1, General.OpenChequeDB())
        If upgraded Then General.CheckDatabaseVersion()
        Return dir
    End Function

    ''' <summary>Runs SQL on the open database, for a test's own rows.</summary>
    Public Sub Sql(ByVal text As String)
        General.ChequeDB.Execute(text)
    End Sub

    ''' <summary>The first column of the first row, or Nothing.</summary>
    Public Function Scalar(ByVal text As String) As Object
        Dim rs As New ADODB.Recordset
        rs.Open(text, General.ChequeDB)
        If rs.EOF Then Return Nothing
        Return rs.Fields(0).Value
    End Function

    ''' <summary>
    ''' When the next form whose type is named typeName shows (a modal one runs its own loop), act
    ''' runs on it. A message box with no handler waiting is answered OK; every message box text is
    ''' kept in Messages.
    ''' </summary>
    Public Sub OnShown(ByVal typeName As String, ByVal act As Action(Of Form))
        Handlers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(typeName, act))
        StartTicker()
    End Sub

    ''' <summary>Answers the next message box with result.</summary>
    Public Sub Answer(ByVal result As DialogResult)
        OnShown("MessageBoxForm", Sub(f) f.DialogResult = result)
    End Sub

    Public Sub StartTicker()
        If Ticker Is Nothing Then
            Ticker = New Timer With {.Interval = 100}
        End If
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            Dim isMessage As Boolean = f.GetType().Name = "MessageBoxForm"
            If Handlers.Count > 0 AndAlso f.GetType().Name = Handlers.Peek().Key Then
                If isMessage Then Messages.Add(MessageText(f))
                Handlers.Dequeue().Value.Invoke(f)
                Exit For
            ElseIf isMessage Then
                Messages.Add(MessageText(f))
                f.DialogResult = DialogResult.OK
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' As OnShown, but act runs from the form's own message loop after the tick returns, so the
    ''' dialogs and message boxes it opens are answered too (Mono does not re-enter a tick).
    ''' </summary>
    Public Sub Later(ByVal typeName As String, ByVal act As Action(Of Form))
        OnShown(typeName, Sub(f) f.BeginInvoke(Sub() act(f)))
    End Sub

    ''' <summary>
    ''' Types name into the next file dialog and presses its Save or Open button, once Mono has
    ''' listed the dialog's folder and drawn the thumbnail of each image in it: pressed sooner,
    ''' Mono's dialog hangs, or its listing thread throws and ends the run.
    ''' </summary>
    Public Sub ChooseFile(ByVal name As String, Optional ByVal ready As Boolean = False)
        Later("DialogForm", Sub(d)
                                Const Any As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
                                Dim view As ListView = d.Controls.OfType(Of ListView).First()
                                Dim entries = view.Items.Cast(Of ListViewItem).Select(Function(i) i.GetType().GetProperty("FSEntry").GetValue(i))
                                If Not ready Then
                                    ChooseFile(name, view.GetType().GetField("thumbCreator", Any).GetValue(view) IsNot Nothing AndAlso
                                               entries.All(Function(e) Not CBool(e.GetType().GetMethod("IsImageFile", Any).Invoke(e, Nothing)) OrElse e.GetType().GetProperty("Image", Any).GetValue(e) IsNot Nothing))
                                    Return
                                End If
                                d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = name
                                d.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                            End Sub)
    End Sub

    ''' <summary>
    ''' The text, read by pdftotext, of the first PDF printed since then that holds part; the
    ''' printer gets 30 s to write it. Empty when none does.
    ''' </summary>
    Public Function Printed(ByVal since As Date, ByVal part As String) As String
        Dim dir As String = Environment.GetEnvironmentVariable("PDF_DIR")
        For n As Integer = 1 To 60
            For Each pdf In If(Directory.Exists(dir), Directory.GetFiles(dir, "*.pdf"), {})
                If File.GetLastWriteTime(pdf) < since Then Continue For
                Dim run = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Dim text As String = run.StandardOutput.ReadToEnd()
                run.WaitForExit()
                If text.Contains(part) Then Return text
            Next
            Threading.Thread.Sleep(500)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Prints from the main window's Print button, as a user does, and keeps what the preview
    ''' showed (language, date, payee lines, second line of words, amount, words, memo and whether
    ''' it shows); returns the text, without secure characters, of the printed page that holds part.
    ''' </summary>
    Public Function PrintFromMain(ByVal shown As List(Of String), ByVal part As String) As String
        Dim since = Date.Now
        Later("frmPrintPreview", Sub(f)
                                     Dim p As frmPrintPreview = CType(f, frmPrintPreview)
                                     Dim words As String = (p.Labels(3).Text & p.Labels(4).Text).TrimEnd("*"c).Trim().Replace("  ", " ")
                                     shown.AddRange({p.cboLanguage.Text, p.Labels(0).Text, p.Labels(14).Text, p.Labels(1).Text.TrimEnd("*"c), p.Labels(4).Text, p.Labels(2).Text.TrimEnd("*"c).Trim(), words, p.Labels(13).Text, CStr(p.Labels(13).Visible)})
                                     p.radioUpper.Checked = True
                                     p.cmdPrint.PerformClick()
                                     p.Close()
                                 End Sub)
        Forms.frmMain.btnPrint.PerformClick()
        ' Other runs may print into the same folder: the page is the new PDF that holds part.
        Return System.Text.RegularExpressions.Regex.Replace(Printed(since, part).Replace("*", ""), "\s+", " ")
    End Function

    ''' <summary>Drags c with the left button from (x1, y1) to (x2, y2), as a user's mouse does.</summary>
    Public Sub Drag(ByVal c As Control, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        For Each e In {("Down", x1, y1), ("Move", x1, y1), ("Move", x2, y2), ("Up", x2, y2)}
            GetType(Control).GetMethod("OnMouse" & e.Item1, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, e.Item2, e.Item3, 0)})
        Next
    End Sub

    Private Function MessageText(ByVal f As Form) As String
        Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
    End Function

    ''' <summary>Closes the database and opens it again, as a new start does: work left uncommitted is gone.</summary>
    Public Sub Reopen()
        General.ChequeDB.Close()
        Assert.Equal(1, General.OpenChequeDB())
    End Sub

    ''' <summary>Makes the test's database refuse the table's inserts, updates or deletes (kind) of rows where test holds.</summary>
    Public Sub Refuse(ByVal kind As String, ByVal table As String, ByVal test As String)
        Sql("CREATE TRIGGER refuse" & kind & table & " BEFORE " & kind & " ON " & table & " WHEN " & test & " BEGIN SELECT RAISE(ABORT, 'refused'); END")
    End Sub
End Module
