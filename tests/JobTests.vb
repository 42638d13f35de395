''' <summary>One test for each job of the program, through Form1 as the program runs it.</summary>
Public Class JobTests
    Inherits FormTest

    <Fact>
    Public Sub StartShowsTheStopwatchWithItsIcons()
        ' Builds the program's own application object and lets its start-up code create the main
        ' form, so this test starts the form exactly as the program does rather than with New
        ' Form1. The result goes into Form so that the base Dispose closes and disposes it.
        Dim app = Activator.CreateInstance(GetType(Form1).Assembly.GetType("WindowsApplication1.My.MyApplication"))
        app.GetType().GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Form = app.GetType().GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app)
        Form.Show()
        Application.DoEvents()
        Assert.Equal("STOP WATCH", Mode())
        Assert.Equal("00:00", Time())
        Assert.NotNull(Form.BackgroundImage)
        ' Each of these icons must get its Image at start. Reset and loop reset are checked
        ' through BackgroundImage below instead.
        For Each icon In {"PictureBoxStart", "PictureBoxStop", "PictureBoxMinute", "PictureBoxSecond", "PictureBoxSound", "PictureBoxAlarmstop", "PictureBoxRarmen", "PictureBoxGong"}
            Assert.NotNull(CType(Item(icon), PictureBox).Image)
        Next
        Assert.NotNull(Item("PictureBoxReset").BackgroundImage)
        Assert.NotNull(Item("PictureBoxLoopreset").BackgroundImage)
    End Sub

    <Fact>
    Public Sub DragMovesTheWindowAndItsSavedPlace()
        Open()
        Dim mouse As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        ' Worked example: the window is at (100,100) and the cursor goes down at (150,150), then
        ' moves to (170,140). That is an offset of (+20,-10), so the window must end at (120,90).
        Form.Location = New Point(100, 100)
        Cursor.Position = New Point(150, 150)
        Raise(Form, "OnMouseDown", mouse)
        Cursor.Position = New Point(170, 140)
        Raise(Form, "OnMouseMove", mouse)
        Raise(Form, "OnMouseUp", mouse)
        Assert.Equal(New Point(120, 90), Form.Location)
        ' Reads the saved location through the settings class's shared Default property by
        ' reflection. Location is then read late-bound.
        Dim saved = GetType(Form1).Assembly.GetType("WindowsApplication1.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Assert.Equal(Form.Location, saved.Location)
    End Sub

    <Fact>
    Public Sub DoubleClickTurnsTheSkinWhiteAndShowsItsCase()
        ' Where Setskincolor looks for the white case, a file name with backslashes on Linux.
        Dim whiteCase = Application.StartupPath & "\mtcontrol\whitecase.png"
        ' A 10×10 image, so the size check below can tell the white case from any other
        ' background.
        Using art As New Bitmap(10, 10)
            art.Save(whiteCase)
        End Using
        Try
            Open()
            Raise(Form, "OnDoubleClick")
            ' The second settings line holds the skin. From the starting skin, one double-click
            ' gives white, as the skin cycle in RuleTests shows.
            Assert.Equal("white", Settings()(1))
            Assert.Equal(New Size(10, 10), Form.BackgroundImage.Size)
        Finally
            ' Deleted even when an assertion fails, because the image lies in the start-up folder,
            ' outside the test's temporary folder.
            IO.File.Delete(whiteCase)
        End Try
    End Sub

    <Fact>
    Public Sub StopwatchCountsUpAndStopHoldsIt()
        Open()
        Click("PictureBoxStart")
        ' Real clock. Either side of 2 s is accepted for tick timing. The string range works
        ' because the time is always the fixed-width mm:ss.
        Pause(2.2)
        Click("PictureBoxStop")
        Dim held = Time()
        Assert.InRange(held, "00:01", "00:03")
        ' A further 1.2 s with no change shows that stop froze the display.
        Pause(1.2)
        Assert.Equal(held, Time())
    End Sub

    <Fact>
    Public Sub PressesSetTheTimeAndTurnTheModeToTimer()
        Open()
        ' From the stopwatch, one minute press and two second presses give 01:02 and switch the
        ' mode to TIMER.
        Press("PictureBoxMinute")
        Press("PictureBoxSecond", 2)
        Assert.Equal("01:02", Time())
        Assert.Equal("TIMER", Mode())
    End Sub

    <Fact>
    Public Sub CountdownEndsInTheAlarmAndTheStopwatch()
        Open()
        ' A 2 s countdown with 5 s of slack. At zero the form falls back to the stopwatch at 00:00
        ' and shows the alarm-stop icon.
        Press("PictureBoxSecond", 2)
        Click("PictureBoxStart")
        Assert.True(WaitFor(Function() Mode() = "STOP WATCH", 5))
        Assert.Equal("00:00", Time())
        Assert.True(Item("PictureBoxAlarmstop").Visible)
    End Sub

    <Fact>
    Public Sub ResetZeroesTheTimeAndReturnsToTheStopwatch()
        Open()
        Click("PictureBoxStart")
        Pause(1.2)
        Click("PictureBoxStop")
        ' Picks a preset after a stopped run, so that reset must clear both the preset and the
        ' run.
        Click("PictureBoxRarmen")
        Click("PictureBoxReset")
        Assert.Equal("00:00", Time())
        Assert.Equal("STOP WATCH", Mode())
        ' The run is forgotten, so the next press sets a countdown again.
        Press("PictureBoxMinute")
        Assert.Equal("TIMER", Mode())
    End Sub

    <Fact>
    Public Sub RarmenCyclesTheLastRoundCountdowns()
        Open()
        ' Each click steps 03, 04, 05 and then 00, and the minute shows in the mode label.
        For Each minute As String In {"03", "04", "05", "00"}
            Click("PictureBoxRarmen")
            Assert.Equal("TIMER(ラ " & minute & ")", Mode())
            Assert.Equal(minute & ":00", Time())
        Next
    End Sub

    <Fact>
    Public Sub TrainingRoundsAlternateWithIntervals()
        ' The lines are the wave path, the skin, then the training and interval times as minutes
        ' and seconds: a 2 s round and a 1 s interval.
        Open("c:\windows\media\chimes.wav", "black", "00", "02", "00", "01")
        Click("PictureBoxGong")
        Assert.Equal({"LOOP +", "00:02", "R1"}, {Mode(), Time(), Item("LabelRound").Text})
        Click("PictureBoxStart")
        ' The 2 s round ends in the interval, marked by " I", at 00:01. After that the second
        ' round starts again at 00:02.
        Assert.True(WaitFor(Function() Mode() = "LOOP + I", 4))
        Assert.Equal("00:01", Time())
        Assert.True(WaitFor(Function() Mode() = "LOOP +", 3))
        Assert.Equal({"00:02", "R2"}, {Time(), Item("LabelRound").Text})
        ' The alarm of a round stops by itself after 10 s, even when the run is stopped.
        Click("PictureBoxStop")
        Assert.True(Item("PictureBoxAlarmstop").Visible)
        Assert.True(WaitFor(Function() Not Item("PictureBoxAlarmstop").Visible, 11))
    End Sub

    <Fact>
    Public Sub OwnTrainingAndIntervalAreSetAndSaved()
        Open()
        ' Double-clicking the gong enters training setup.
        Raise(Item("PictureBoxGong"), "OnDoubleClick")
        Assert.Equal("Set Training", Mode())
        Press("PictureBoxSecond", 2)
        Click("PictureBoxLoopreset")
        Assert.Equal("00:00", Time())
        ' Confirming 00:00 is refused, and setup stays on training.
        Click("ButtonKettei")
        Assert.Equal("Set Training", Mode())
        Press("PictureBoxSecond", 2)
        Click("ButtonKettei")
        Assert.Equal("Set Interval", Mode())
        Press("PictureBoxSecond")
        Click("ButtonKettei")
        Assert.Equal("LOOP +", Mode())
        ' The training and interval lines are saved as lines three to six.
        Assert.Equal({"00", "02", "00", "01"}, Settings().Skip(2))
        Raise(Item("PictureBoxGong"), "OnDoubleClick")
        Click("ButtonCansel")
        Assert.Equal("STOP WATCH", Mode())
        ' Two prompts, the refusal, and the two confirmations.
        Assert.Equal(5, Dialogs)
    End Sub

    <Fact>
    Public Sub SoundDialogSavesTheChosenWave()
        Open()
        Dim wave = IO.Path.GetFullPath("alarm.wav")
        IO.File.Copy("c:\windows\media\chimes.wav", wave)
        ' Mono's dialog opens in the folder it used last: the first Open goes to this folder.
        Respond = Sub(dialog)
                      For Each answer In {IO.Path.GetDirectoryName(wave), wave}
                          ' Types into the editable combo box and accepts, twice: the folder
                          ' first, then the file itself.
                          dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = answer
                          CType(dialog.AcceptButton, Button).PerformClick()
                      Next
                  End Sub
        Click("PictureBoxSound")
        ' Both answers went to a single dialog.
        Assert.Equal(1, Dialogs)
        Assert.Equal(wave, Settings()(0))
    End Sub

    <Fact>
    Public Sub AlarmStopIconSilencesTheAlarmAndHides()
        Open()
        ' A 1 s countdown, so the alarm should show well within 4 s.
        Press("PictureBoxSecond")
        Click("PictureBoxStart")
        Assert.True(WaitFor(Function() Item("PictureBoxAlarmstop").Visible, 4))
        Click("PictureBoxAlarmstop")
        Assert.False(Item("PictureBoxAlarmstop").Visible)
    End Sub

    <Fact>
    Public Sub CloseClosesTheWindow()
        Open()
        ' Closing disposes the form, so the base Dispose skips its own close click.
        Click("LabelClose")
        Assert.True(Form.IsDisposed)
    End Sub
End Class
