Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the configurator as My.Application does, on a UI thread of its own and in a fresh working
''' directory, with the meter stand-in on a pseudo-terminal linked there as COM1 when meter
''' arguments are given, and lets a test read its window and answer its dialogs.
''' </summary>
Friend Class Session
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Form As SelbeTra
    Private ReadOnly meterLog As New List(Of String)
    Private ReadOnly processes As New List(Of Process)
    Private Shared failure As TimeoutException
    ''' <summary>Windows that an earlier session failed to close.</summary>
    Private ReadOnly earlier As Form() = Application.OpenForms.OfType(Of SelbeTra)().ToArray()

    ''' <summary>
    ''' Starts the program from no saved settings, or from those of the session before with
    ''' keepSettings, and with the language assigned if one is given.
    ''' </summary>
    Public Sub New(Optional meter As String = Nothing, Optional language As String = Nothing, Optional link As String = "COM1", Optional keepSettings As Boolean = False)
        failure = Nothing
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        If meter IsNot Nothing Then
            Run("socat", "pty,raw,echo=0,link=" & link & " pty,raw,echo=0,link=meter")
            WaitFor(Function() File.Exists(link) AndAlso File.Exists("meter"))
            Dim stub = Run("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Meter.exe") & " meter " & meter)
            AddHandler stub.OutputDataReceived, Sub(sender, e)
                                                    SyncLock meterLog
                                                        meterLog.Add(e.Data)
                                                    End SyncLock
                                                End Sub
            stub.BeginOutputReadLine()
        End If
        If Not keepSettings Then
            ' Reading a setting makes Mono's settings provider set the path of its file, which it keeps to itself.
            Dim read = My.Settings.Language
            Dim saved = CStr(GetType(System.Configuration.LocalFileSettingsProvider).Assembly.GetType("System.Configuration.CustomizableFileSettingsProvider") _
                .GetProperty("UserLocalFullPath", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
            If File.Exists(saved) Then File.Delete(saved)
        End If
        My.Settings.Reload()
        If language IsNot Nothing Then My.Settings.Language = language
        Dim ui = New Thread(Sub() Call New My.MyApplication().Run(New String() {}))
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Form = WaitFor(Function() Application.OpenForms.OfType(Of SelbeTra)().Except(earlier).FirstOrDefault())
    End Sub

    Private Function Run(program As String, arguments As String) As Process
        Dim started = Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        processes.Add(started)
        Return started
    End Function

    ''' <summary>The lines the stand-in printed so far, one per request it handled.</summary>
    Public Function MeterLines() As String()
        SyncLock meterLog
            Return meterLog.ToArray()
        End SyncLock
    End Function

    ''' <summary>A wait that ran out of time; it holds the session's earlier one, which a later one would hide.</summary>
    Private Shared Function Failed(message As String) As TimeoutException
        failure = New TimeoutException(message, failure)
        Return failure
    End Function

    Public Shared Function WaitFor(Of T)(condition As Func(Of T), Optional seconds As Integer = 30) As T
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        Do
            Dim value = condition()
            If Not EqualityComparer(Of T).Default.Equals(value, Nothing) Then Return value
            If DateTime.Now > deadline Then Throw Failed("Condition not met in " & seconds & " s")
            Thread.Sleep(50)
        Loop
    End Function

    ''' <summary>The number after the last ": " of a label's text, or -1 while it shows none.</summary>
    Public Shared Function Number(text As String) As Decimal
        Dim value As Decimal
        Return If(Decimal.TryParse(text.Substring(text.LastIndexOf(": ") + 2), value), value, -1D)
    End Function

    ''' <summary>Runs the function on the UI thread and returns its value; fails after 30 s.</summary>
    Public Function OnUi(Of T)(read As Func(Of T)) As T
        Dim result = Form.BeginInvoke(read)
        If Not result.AsyncWaitHandle.WaitOne(30000) Then Throw Failed("The window did not answer in 30 s")
        Return CType(Form.EndInvoke(result), T)
    End Function

    Public Sub OnUi(act As Action)
        OnUi(Function()
                 act()
                 Return True
             End Function)
    End Sub

    ''' <summary>
    ''' Once the window takes input again after any dialog, runs the action on the UI thread without
    ''' waiting for a dialog that it opens.
    ''' </summary>
    Public Sub Begin(act As Action)
        WaitFor(Function() OnUi(Function() Form.Enabled) AndAlso Dialog() Is Nothing)
        Form.BeginInvoke(act)
    End Sub

    ''' <summary>Shows the tab that holds the button and clicks it, as Begin does.</summary>
    Public Sub Click(button As Button)
        Begin(Sub()
                  Dim page = button.Parent
                  While page IsNot Nothing AndAlso Not TypeOf page Is TabPage
                      page = page.Parent
                  End While
                  If page IsNot Nothing Then Form.TabControl1.SelectedTab = CType(page, TabPage)
                  button.PerformClick()
              End Sub)
    End Sub

    ''' <summary>Saves the configuration with that button and the access code 1111, and waits for the re-read.</summary>
    Public Sub Save(button As Button)
        Dim since = MeterLines().Length
        Click(button)
        Answer("OK", "1111")
        WaitForRead(since)
    End Sub

    ''' <summary>
    ''' Waits until, after the first given number of stand-in lines, the program has identified the
    ''' meter and read its configuration: the first check-data request follows the read.
    ''' </summary>
    Public Sub WaitForRead(Optional since As Integer = 0)
        WaitFor(Function()
                    Dim lines = MeterLines().Skip(since).ToList()
                    Dim status = lines.FindIndex(Function(l) l.StartsWith("80"))
                    Return status >= 0 AndAlso lines.Skip(status).Any(Function(l) l.StartsWith("73"))
                End Function)
    End Sub

    ''' <summary>On the UI thread, the modal dialogs shown that it opened, the first one first.</summary>
    Private Shared Function Dialogs() As IEnumerable(Of Form)
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) Not f.InvokeRequired AndAlso f.Modal AndAlso f.Visible).ToList()
    End Function

    Public Function Dialog() As Form
        Return OnUi(Function() Dialogs().FirstOrDefault())
    End Function

    ''' <summary>
    ''' Waits for a modal dialog, types the input into its text or file name box if one is given,
    ''' presses the button with the given text and returns the dialog's caption and message once the
    ''' dialog has gone, that is, once the code that opened it has gone on.
    ''' </summary>
    Public Function Answer(button As String, Optional input As String = Nothing) As String
        Dim dialog = WaitFor(AddressOf Me.Dialog)
        Dim shown = OnUi(Function()
                             Dim controls = AllControls(dialog)
                             Dim message = TryCast(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dialog), String)
                             Dim text = dialog.Text & ": " & message & String.Join(" ", controls.OfType(Of Label)().Select(Function(l) l.Text))
                             If input IsNot Nothing Then
                                 controls.First(Function(c) TypeOf c Is TextBox OrElse
                                                    c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = input
                             End If
                             controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                             Return text
                         End Function)
        WaitFor(Function() Not OnUi(Function() dialog.Visible))
        Return shown
    End Function

    Private Shared Function AllControls(parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    ''' <summary>
    ''' Closes the dialogs left open, the last one first, and the window, stops the stand-ins and
    ''' deletes the folder; fails if the window is still open after 10 s. The UI thread, in the
    ''' background, may stay: under Mono a loop that is not the process's first one can miss its
    ''' window's closing.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim deadline = DateTime.Now.AddSeconds(10)
        Do Until Form.IsDisposed OrElse DateTime.Now > deadline
            Try
                Form.BeginInvoke(New Action(Sub() Call If(Dialogs().LastOrDefault(), Form).Close()))
            Catch ex As InvalidOperationException
                ' The window has just gone.
            End Try
            Thread.Sleep(500)
        Loop
        Dim closed = Form.IsDisposed
        For Each p In Enumerable.Reverse(processes)
            p.Kill()
            p.WaitForExit()
        Next
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(Folder, True)
        If Not closed Then Throw Failed("The window did not close in 10 s")
    End Sub
End Class
