Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the configurator as My.Application does, on a UI thread of its own and in a fresh working
''' directory, and lets a test read its window and answer its dialogs.
''' </summary>
Friend Class Session
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Form As SelbeTra
    Private ReadOnly ui As Thread

    Public Sub New(Optional language As String = "Rus")
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        If language IsNot Nothing Then My.Settings.Language = language
        My.Settings.ComPortKLine = "COM1"
        ui = New Thread(Sub() Call New My.MyApplication().Run(New String() {}))
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Form = WaitFor(Function() Application.OpenForms.OfType(Of SelbeTra)().FirstOrDefault())
    End Sub

    Public Shared Function WaitFor(Of T)(condition As Func(Of T), Optional seconds As Integer = 30) As T
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        Do
            Dim value = condition()
            If Not EqualityComparer(Of T).Default.Equals(value, Nothing) Then Return value
            If DateTime.Now > deadline Then Throw New TimeoutException("Condition not met in " & seconds & " s")
            Thread.Sleep(50)
        Loop
    End Function

    Public Function OnUi(Of T)(read As Func(Of T)) As T
        Return CType(Form.Invoke(read), T)
    End Function

    Public Sub OnUi(act As Action)
        Form.Invoke(act)
    End Sub

    ''' <summary>
    ''' Waits for a modal dialog, types the input into its text box if one is given, presses the
    ''' button with the given text and returns the dialog's caption and message.
    ''' </summary>
    Public Function Answer(button As String, Optional input As String = Nothing) As String
        Dim dialog = WaitFor(Function() OnUi(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)))
        Return OnUi(Function()
                        Dim controls = AllControls(dialog)
                        Dim message = TryCast(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dialog), String)
                        Dim text = dialog.Text & ": " & message & String.Join(" ", controls.OfType(Of Label)().Select(Function(l) l.Text))
                        If input IsNot Nothing Then controls.OfType(Of TextBox)().First().Text = input
                        controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                        Return text
                    End Function)
    End Function

    Private Shared Function AllControls(parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        If ui.IsAlive Then OnUi(Sub() Form.Close())
        ui.Join(10000)
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(Folder, True)
    End Sub
End Class
