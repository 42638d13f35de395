''' <summary>
''' Drives Form1 as a user does, each test in a temporary working folder of its own where the
''' default alarm, c:\windows\media\chimes.wav, is a copy of stubs/chimes.wav.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected Const SettingsFile As String = "mtcontrol\majitimersettings.txt"
    Protected Form As Form1
    ''' <summary>How many modal dialogs the test has answered, and how it answers them.</summary>
    Protected Dialogs As Integer
    Protected Respond As Action(Of Form) = Sub(dialog) dialog.Close()
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly Home As String = Environment.CurrentDirectory
    Private WithEvents DialogTimer As New Timer With {.Interval = 100}

    Protected Sub New()
        IO.Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "chimes.wav"), "c:\windows\media\chimes.wav")
        DialogTimer.Start()
    End Sub

    ''' <summary>Shows a new Form1, after writing the settings file from the lines given.</summary>
    Protected Sub Open(ParamArray settings() As String)
        If settings.Length > 0 Then IO.File.WriteAllText(SettingsFile, String.Join(vbCrLf, settings))
        Form = New Form1()
        Form.Show()
        Application.DoEvents()
    End Sub

    Protected Function Settings() As String()
        Return Split(IO.File.ReadAllText(SettingsFile, Text.Encoding.GetEncoding("shift_jis")), vbCrLf)
    End Function

    Protected Function Item(name As String) As Control
        Return Form.Controls(name)
    End Function

    Protected Function Mode() As String
        Return Item("LabelMode").Text
    End Function

    Protected Function Time() As String
        Return Item("LabelMinute").Text & ":" & Item("LabelSecond").Text
    End Function

    ''' <summary>Raises the control's own event, so that Form1's Handles wiring runs too.</summary>
    Protected Sub Raise(target As Control, handler As String, Optional e As EventArgs = Nothing)
        GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {If(e, EventArgs.Empty)})
    End Sub

    Protected Sub Click(name As String, Optional times As Integer = 1)
        For i = 1 To times
            Raise(Item(name), "OnClick")
        Next
    End Sub

    Protected Sub Press(name As String, Optional times As Integer = 1)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        For i = 1 To times
            Raise(Item(name), "OnMouseDown", e)
            Raise(Item(name), "OnMouseUp", e)
        Next
    End Sub

    ''' <summary>Lets the timers tick on the real clock until the condition holds or time runs out.</summary>
    Protected Function WaitFor(condition As Func(Of Boolean), seconds As Double) As Boolean
        Dim deadline = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>Lets the timers tick on the real clock for that long.</summary>
    Protected Sub Pause(seconds As Double)
        WaitFor(Function() False, seconds)
    End Sub

    ''' <summary>
    ''' Sets Form1's private start time as if the running phase had begun that many seconds ago,
    ''' early in a second so that the next tick sees exactly that many.
    ''' </summary>
    Protected Sub Elapse(seconds As Integer)
        WaitFor(Function() Now.Millisecond > 500, 2)
        WaitFor(Function() Now.Millisecond < 300, 2)
        GetType(Form1).GetField("Starttime", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Form, TimeOfDay.AddSeconds(-seconds))
    End Sub

    Private Sub DialogTimer_Tick(sender As Object, e As EventArgs) Handles DialogTimer.Tick
        For Each dialog As Form In Application.OpenForms
            If dialog.Modal Then
                Dialogs += 1
                Respond(dialog)
                Return
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DialogTimer.Dispose()
        ' The close icon stops the sound too.
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then Click("LabelClose")
        Form?.Dispose()
        Environment.CurrentDirectory = Home
        IO.Directory.Delete(Folder, True)
    End Sub
End Class
