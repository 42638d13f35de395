''' <summary>The rules that the jobs rest on.</summary>
Public Class RuleTests
    Inherits FormTest

    <Fact>
    Public Sub SettingsFileIsReadAtStartAndDefaultsStandInWithoutOne()
        ' No settings file is written here, so the defaults apply. The double-click makes the form
        ' write the file.
        Open()
        Raise(Form, "OnDoubleClick")
        Assert.Equal({"c:\windows\media\chimes.wav", "white", "00", "00", "00", "00"}, Settings())
        Click("PictureBoxGong")
        ' With training and interval all zero, the gong starts from the 3-minute preset instead of
        ' the own loop.
        Assert.Equal("LOOP 3m", Mode())
        Click("LabelClose")
        Open("own.wav", "red", "01", "02", "03", "04")
        Raise(Form, "OnDoubleClick")
        ' Red was read at start and advanced to orange, which shows the file was read. The nonzero
        ' times give the own loop at 01:02.
        Assert.Equal({"own.wav", "orange", "01", "02", "03", "04"}, Settings())
        Click("PictureBoxGong")
        Assert.Equal({"LOOP +", "01:02"}, {Mode(), Time()})
    End Sub

    <Fact>
    Public Sub GongCyclesThePresetsFromRoundOne()
        Open()
        ' The sixth click wraps back from 1m to 3m, and every preset restarts at round one.
        For Each preset In {"LOOP 3m 03:00", "LOOP 2.5m 02:30", "LOOP 2m 02:00", "LOOP 1.5m 01:30", "LOOP 1m 01:00", "LOOP 3m 03:00"}
            Click("PictureBoxGong")
            Assert.Equal(preset, Mode() & " " & Time())
            Assert.Equal("R1", Item("LabelRound").Text)
        Next
    End Sub

    <Fact>
    Public Sub SkinCycleWrapsBackToBlack()
        Open()
        ' Ten double-clicks from the starting skin run through every skin back to black.
        For Each skin In {"white", "red", "orange", "yellow", "green", "blue", "navy", "perple", "fire", "black"}
            Raise(Form, "OnDoubleClick")
            Assert.Equal(skin, Settings()(1))
        Next
    End Sub

    <Fact>
    Public Sub PressesAndHoldsStopAtTheirCaps()
        Open()
        ' A 61st minute press stays at 60 and a 60th second press stays at 59, giving 60:59.
        Press("PictureBoxMinute", 61)
        Press("PictureBoxSecond", 60)
        Assert.Equal("60:59", Time())
        Click("PictureBoxReset")
        ' A hold speeds up, so it reaches the cap well before one step a tick would.
        Raise(Item("PictureBoxSecond"), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.True(WaitFor(Function() Item("LabelSecond").Text = "59", 8))
        Raise(Item("PictureBoxSecond"), "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal("00:59", Time())
    End Sub

    <Fact>
    Public Sub Loop2mAlternatesWithAOneMinuteInterval()
        Open()
        Click("PictureBoxGong", 3)
        Assert.Equal("LOOP 2m 02:00", Mode() & " " & Time())
        Click("PictureBoxStart")
        ' Sets the start 60 s back, so 02:00 minus 60 s shows 01:00.
        Elapse(60)
        Assert.True(WaitFor(Function() Time() = "01:00", 2))
        ' 120 s elapsed ends the 2 m round, and the 1 m interval starts at 01:00.
        Elapse(120)
        Assert.True(WaitFor(Function() Mode() = "LOOP 2m I", 2))
        Assert.Equal("01:00", Time())
        ' The 60 s interval ends, and round two starts at 02:00.
        Elapse(60)
        Assert.True(WaitFor(Function() Mode() = "LOOP 2m", 2))
        Assert.Equal({"02:00", "R2"}, {Time(), Item("LabelRound").Text})
    End Sub
End Class
