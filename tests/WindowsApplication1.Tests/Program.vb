Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program as a new user starts it: a fresh home (settings, trial file, Documents, Desktop), the start-up
''' licence check, the data files copied to Documents\BookKeeperApp, and one thread that owns every form.
''' Message boxes are closed and kept in <see cref="Messages"/> so a test fails instead of waiting for a click.
''' </summary>
Public Class Program
    Implements IDisposable

    Public Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Public Shared ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "wa1-tests-" & Guid.NewGuid().ToString("N"))
    Public Shared ReadOnly Messages As New List(Of String)
    Public Shared ReadOnly Documents As String = Path.Combine(Home, "Documents")
    Public Shared ReadOnly Desktop As String = Path.Combine(Home, "Desktop")
    Private Shared pump As Form

    ''' <summary>The program's default form instances and settings, as My.Forms and My.Settings inside it.</summary>
    Friend Shared ReadOnly Property Forms As Global.WindowsApplication1.My.MyProject.MyForms
        Get
            Return Global.WindowsApplication1.My.MyProject.Forms
        End Get
    End Property

    Friend Shared ReadOnly Property Settings As Global.WindowsApplication1.My.MySettings
        Get
            Return Global.WindowsApplication1.My.Settings
        End Get
    End Property
    Private Shared ReadOnly ready As New ManualResetEvent(False)

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Home, ".config"))
        Directory.CreateDirectory(Documents)
        Directory.CreateDirectory(Desktop)
        File.WriteAllText(Path.Combine(Home, ".config", "user-dirs.dirs"),
            "XDG_DOCUMENTS_DIR=""" & Documents & """" & vbLf & "XDG_DESKTOP_DIR=""" & Desktop & """" & vbLf)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Home, ".config"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Home, ".local", "share"))
        Directory.CreateDirectory(Path.Combine(Home, ".local", "share"))
        Dim t As New Thread(AddressOf runForms) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        Run(Sub()
                ' The program looks for its data files beside the entry assembly; here that is the test host.
                Dim app = Global.WindowsApplication1.My.MyProject.Application
                Dim info = GetType(ApplicationServices.ApplicationBase).GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).First(Function(fi) fi.FieldType Is GetType(ApplicationServices.AssemblyInfo))
                info.SetValue(app, New ApplicationServices.AssemblyInfo(GetType(frmNewMainMenu).Assembly))
                ' What the splash screen does once it has loaded the language file.
                Dim api As New AppAPIs.ConnectServerAPIs
                api.registerDevice(True)
            End Sub)
        ' Then the main window, whose first start asks for the country and the mode, and then offers the company chooser.
        InDialog(Of frmOnboarding)(Sub(f) f.cmdContinue.PerformClick())
        InDialog(Of frmGettingStarted)(Sub(f) f.btnExpertMode.PerformClick())
        InDialog(Of frmOpenFileDialogForDropbox)(Sub(f) f.cmdCancel.PerformClick())
        Run(Sub() Forms.frmNewMainMenu.Show())
        WaitForDialogs()
        ' The test host's own first argument reaches Load as a company file to open; the program says it is missing.
        Assert.Contains(": 1537", Assert.Single(TakeMessages()))
    End Sub

    ''' <summary>Waits until every dialog given to <see cref="InDialog"/> has come and been answered.</summary>
    Public Sub WaitForDialogs()
        For i = 1 To 100
            If Run(Function() dialogs.Count) = 0 Then Exit For
            Thread.Sleep(100)
        Next
        ' A dialog that never came leaves no answer behind for the next test's dialogs.
        Dim left = Run(Function()
                           Dim count = dialogs.Count
                           dialogs.Clear()
                           answers.Clear()
                           ' The windows just closed are freed now, while the program's thread waits: libgdiplus can
                           ' crash when the finalizer frees a font while that thread draws.
                           GC.Collect()
                           GC.WaitForPendingFinalizers()
                           Return count
                       End Function)
        Assert.Equal(0, left)
    End Sub

    Private Shared Sub runForms()
        pump = New Form With {.ShowInTaskbar = False, .Opacity = 0}
        Dim watch As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler watch.Tick, AddressOf closeMessageBoxes
        AddHandler pump.Load, Sub()
                                  watch.Start()
                                  ready.Set()
                              End Sub
        ' An error in an event handler becomes a message of the test rather than the end of the test host.
        AddHandler Application.ThreadException, Sub(s, e) note(e.Exception.ToString())
        Application.Run(pump)
    End Sub

    ''' <summary>What to do in the next dialog of that type, as the user would while it waits for them.</summary>
    Public Sub InDialog(Of T As Form)(user As Action(Of T))
        dialogs.Enqueue(Tuple.Create(GetType(T), CType(Sub(f As Form) user(CType(f, T)), Action(Of Form))))
    End Sub

    ''' <summary>The button to press in the next message box that asks (Yes, No, OK...).</summary>
    Public Sub Answer(button As String)
        answers.Enqueue(button)
    End Sub

    Private Shared ReadOnly answers As New Queue(Of String)
    Private Shared ReadOnly dialogs As New Queue(Of Tuple(Of Type, Action(Of Form)))
    Private Shared ReadOnly seen As New Dictionary(Of Form, Date)

    Private Shared Function waiting(f As Form) As Date
        If Not seen.ContainsKey(f) Then seen(f) = Now
        Return seen(f)
    End Function

    Private Shared Sub closeMessageBoxes(sender As Object, e As EventArgs)
        ' The answers are posted, so this tick returns before any window they open waits for the user.
        ' A window shown again (a default instance) waits anew.
        For Each f In seen.Keys.Where(Function(w) w.IsDisposed OrElse Not w.Visible).ToList()
            seen.Remove(f)
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If dialogs.Count > 0 AndAlso f.GetType() Is dialogs.Peek().Item1 AndAlso f.Visible AndAlso f.Modal AndAlso Not answered.Contains(f) AndAlso userWaits() Then
                Dim user = dialogs.Dequeue().Item2
                answered.Add(f)
                AddHandler f.VisibleChanged, Sub() If Not f.Visible Then answered.Remove(f)
                pump.BeginInvoke(Sub() act(f, user))
            ElseIf f.Modal AndAlso f.Visible AndAlso f.GetType().Name <> "MessageBoxForm" AndAlso Now > waiting(f).AddSeconds(5) Then
                ' A window that no test answers would wait for ever.
                note(f.Name & " was left open")
                seen.Remove(f)
                pump.BeginInvoke(Sub()
                                     If Not f.IsDisposed Then f.Close()
                                 End Sub)
            ElseIf f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso Not seen.ContainsKey(f) Then
                seen(f) = Now
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                note(f.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(f))))
                Dim button = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) answers.Count > 0 AndAlso b.Text.Replace("&", "") = answers.Peek())
                If button IsNot Nothing Then answers.Dequeue()
                pump.BeginInvoke(Sub()
                                     If f.IsDisposed Then Return
                                     If button Is Nothing Then f.Close() Else button.PerformClick()
                                 End Sub)
            End If
        Next
    End Sub

    ''' <summary>Dialogs given their user's answer; a form shown again (a default instance) is answered anew.</summary>
    Private Shared ReadOnly answered As New HashSet(Of Form)

    Private Shared Sub act(f As Form, user As Action(Of Form))
        Try
            user(f)
        Catch ex As Exception
            note(ex.ToString())
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The program waits for the user only in a dialog's own message loop: a tick that comes through Application.DoEvents
    ''' while a form loads, or while an answer's click is still running, comes too early.
    ''' </summary>
    Private Shared Function userWaits() As Boolean
        For Each frame In New StackTrace().GetFrames()
            Dim name = frame.GetMethod().Name
            If name = "ShowDialog" Then Return True
            If name.StartsWith("OnLoad") OrElse name = NameOf(act) Then Return False
        Next
        Return True
    End Function

    Private Shared Sub note(message As String)
        SyncLock Messages
            Messages.Add(message)
        End SyncLock
    End Sub

    ''' <summary>Runs the code on the program's thread and waits for it.</summary>
    Public Sub Run(code As Action)
        Dim failure As Exception = Nothing
        Dim done = pump.BeginInvoke(Sub()
                                        Try
                                            code()
                                        Catch ex As Exception
                                            failure = ex
                                        End Try
                                    End Sub)
        If Not done.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(60)) Then Throw New TimeoutException("The program did not come back: " & String.Join(" | ", Messages))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public Function Run(Of T)(code As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = code())
        Return result
    End Function

    ''' <summary>Messages shown since the last call.</summary>
    Public Function TakeMessages() As String()
        SyncLock Messages
            Dim all = Messages.ToArray()
            Messages.Clear()
            Return all
        End SyncLock
    End Function

    ''' <summary>
    ''' A new company made the way a user makes one (Company > New: the program copies sample.db to the Desktop
    ''' and opens it). Returns the messages the program showed.
    ''' </summary>
    Public Function NewCompany(name As String, Optional fill As Action(Of frmCreateCompany) = Nothing) As String()
        InDialog(Of frmCreateCompany)(Sub(f)
                                          f.txtCompanyName.Text = name
                                          f.txtAddress1.Text = "1 Market Road"
                                          f.txtPhoneNumber.Text = "5550100"
                                          f.txtEmailId.Text = "owner@acme.test"
                                          If fill IsNot Nothing Then fill(f)
                                          f.cmdSaveCreateCompany.PerformClick()
                                      End Sub)
        Answer("Yes") ' to go on with an e-mail address not verified online
        Run(Sub() Forms.frmNewMainMenu.NewToolStripMenuItem.PerformClick())
        Return TakeMessages()
    End Function

    ''' <summary>A company made on the web: its e-mail checked online, and with the password that the web asks for.</summary>
    Public Sub NewWebCompany(name As String, email As String)
        InDialog(Of frmCreateCompany)(Sub(f)
                                          f.txtCompanyName.Text = name
                                          f.txtAddress1.Text = "1 Market Road"
                                          f.txtEmailId.Text = email
                                          Click(f.lblValidateEmailID) ' the web takes a company whose e-mail was checked online
                                          f.chkCreateCompanyOnWeb.Checked = True
                                          f.txtSubscriptionEmailId.Text = email
                                          f.chkEnableCompanyPassword.Checked = True ' and that has a password
                                          f.txtNewPassword.Text = "secret1"
                                          f.txtRepeatPassword.Text = "secret1"
                                          f.cmdSaveCreateCompany.PerformClick()
                                      End Sub)
        Run(Sub() Forms.frmNewMainMenu.NewToolStripMenuItem.PerformClick())
        WaitForDialogs()
    End Sub

    ''' <summary>The company screen filled for GST in India, under GSTIN 27AAPFU0939F1ZV.</summary>
    Public Shared ReadOnly GSTIndia As Action(Of frmCreateCompany) = Sub(f)
                                                                         f.cmbCountryList.Text = "India"
                                                                         f.chkEnableGSTIndia.Checked = True
                                                                         f.txtRegnNumber.Text = "27AAPFU0939F1ZV"
                                                                     End Sub

    ''' <summary>A click on a link label, as the user gives it.</summary>
    Public Shared Sub Click(link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>A key pressed in the control that has the focus.</summary>
    Public Shared Sub Press(box As Control, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>Types the file's path into the next file dialog and presses Open.</summary>
    Public Shared Sub ChooseFile(file As String)
        Dim watch As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler watch.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible)
                                   If dialog Is Nothing Then Return
                                   watch.Dispose()
                                   dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                   CType(dialog.AcceptButton, Button).PerformClick()
                               End Sub
        watch.Start()
    End Sub

    ''' <summary>Every setting's value now; the action puts them all back and saves them, for the tests that follow.</summary>
    Public Shared Function KeptSettings() As Action
        Dim before = Settings.Properties.Cast(Of Configuration.SettingsProperty).ToDictionary(Function(s) s.Name, Function(s) Settings(s.Name))
        Return Sub()
                   For Each setting In before
                       Settings(setting.Key) = setting.Value
                   Next
                   Settings.Save()
               End Sub
    End Function

    ''' <summary>Company > Close, agreed to; the company chooser it offers next is closed.</summary>
    Public Sub CloseCompany()
        Answer("Yes")
        InDialog(Of frmOpenFileDialogForDropbox)(Sub(f) f.cmdCancel.PerformClick())
        Run(Sub() Forms.frmNewMainMenu.CloseToolStripMenuItem.PerformClick())
        WaitForDialogs()
    End Sub

    ''' <summary>Fails on any message shown since the last call that tells of a failure or an error.</summary>
    Public Sub NoFailures()
        Assert.DoesNotContain(TakeMessages(), Function(m) m.Contains("failed") OrElse m.Contains("Exception"))
    End Sub

    ''' <summary>First column of the first row, or Nothing.</summary>
    Public Shared Function Query(sql As String, ParamArray values() As Object) As Object
        Dim t = Table(sql, values)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function

    Public Shared Function Table(sql As String, ParamArray values() As Object) As DataTable
        Using con As New Data.SQLite.SQLiteConnection("Data Source=" & frmNewMainMenu.fname & ";")
            con.Open()
            Using cmd As New Data.SQLite.SQLiteCommand(sql, con)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Dim t As New DataTable
                t.Load(cmd.ExecuteReader())
                Return t
            End Using
        End Using
    End Function

    ''' <summary>Ends the ZalreMex that the program started (a child of this test host), by its id, if a test left it running.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each entry In Directory.GetDirectories("/proc")
            Try
                If File.ReadAllText(Path.Combine(entry, "stat")).Split(")"c).Last().Split(" "c)(2) = CStr(Process.GetCurrentProcess().Id) AndAlso
                    File.ReadAllText(Path.Combine(entry, "cmdline")).Contains("ZalreMex.exe") Then Process.GetProcessById(CInt(Path.GetFileName(entry))).Kill()
            Catch ex As Exception
            End Try
        Next
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of Program)
End Class
