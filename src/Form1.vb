''' <summary>
''' A desktop timer form with three behaviours: a stopwatch that counts up, a timer that counts
''' down, and loop modes that alternate work and interval phases, count rounds and play a sound at
''' each phase end. At load, six settings (sound path, skin name, training minute and second,
''' interval minute and second) are read from a Shift-JIS text file under mtcontrol, and any blank
''' value gets a default; UpdateSettings writes all six back. LabelMinute, LabelSecond and LabelMode
''' are the shared state: the adjust buttons, presets and the training editor write them, and
''' PictureBoxStart_Click reads them to pick TimerStopwatch or TimerTimer. Both tick handlers
''' measure whole seconds with DateDiff from Starttime, and the tick count only drives the blinking
''' colon through Millisec. Setstop stops the timer that matches LabelMode.Text and restores the
''' idle buttons, so the mode label must still name the running mode when it is called.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Whole text of the settings file as read or as about to be written.
    ''' </summary>
    Dim Settingfile As String
    ''' <summary>
    ''' Six slots, one per settings-file line, in the fixed order used by both Form1_Load and
    ''' UpdateSettings. They start as six empty strings so the default branches in Form1_Load can
    ''' write any index even when no file was read.
    ''' </summary>
    Dim Settingrec() As String = {"", "", "", "", "", ""}
    ' 1.Soundname "path"  3"00"  5"00"
    ' 2.Skincolor "black" 4"00"  6"00"
    'String Value
    Dim Soundname, Skincolor, UsertrainingMinute, UsertrainingSecond, UserintervalMinute, UserintervalSecond
    'Integer Valiable
    Dim Round As Integer
    ''' <summary>
    ''' Millisec counts ticks within the current second for the colon blink; Second and Minute are
    ''' the working values shown on the display.
    ''' </summary>
    Dim Millisec, Second, Minute As Integer, Secondchecker As Date
    ''' <summary>
    ''' Startminute and Startsecond hold the display value at the moment Starttime was taken.
    ''' Secdone is the last elapsed-second count already handled, and Sec10done is the last
    ''' ten-second mark handled by the stopwatch.
    ''' </summary>
    Dim Workminute, Worksecond As Integer, Startminute, Startsecond As Integer, Minutedone, Sec10done As Integer, Secdone As Integer
    ''' <summary>
    ''' Setstop snapshots Second and Minute into the Last fields, and nonzero values there keep the
    ''' adjust buttons from switching the mode to TIMER. Inputcounter is the value being changed by
    ''' a press-and-hold, and Inputchecker names which label it belongs to.
    ''' </summary>
    Dim Starttime As Date, Stoptime As Date, Lastminute, Lastsecond, Lastmillisec As Integer, Inputcounter As Integer, Inputchecker
    'マウス位置調整
    Dim Startpositionx, Startpositiony, X, Y, X2, Y2 As Integer, Clickchecker

    'カレントフォルダ取得
    Dim Windowsfolder
    'Objectvariable
    Dim encode As Text.Encoding, Reader As IO.StreamReader, writer As IO.StreamWriter
    ''' <summary>
    ''' Filename holds the segments of the sound path split on backslashes, used to prefill the file
    ''' dialog.
    ''' </summary>
    Dim Filename() As Object, K As Integer

    Dim Roundchecker = "default"
    '------------------------------------------------------------
    'Windowsイベント
    '------------------------------------------------------------
    '------------------------------------------------------------
    '起動時処理 WindowsLoad
    '------------------------------------------------------------
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs first so both timers are stopped and the idle buttons are shown. It also snapshots
        ' the zero Minute and Second into the Last fields, which lets the first adjust press
        ' switch the mode to TIMER.
        Setstop()
        'Set the transparency key (where the color green is invisible)
        TransparencyKey = Color.Green
        ' The alarm-stop button is shown only while an alarm loop is playing.
        PictureBoxAlarmstop.Visible = False


        '設定ファイルがあればそれを適応なければDefaultSettingRec
        If IO.File.Exists("mtcontrol\majitimersettings.txt") = True Then
            ' This relative path resolves against the current working directory, while
            ' Setskincolor builds its paths from StartupPath. Shift-JIS matches the encoding
            ' UpdateSettings writes, so non-ASCII characters in the sound path survive a save and
            ' reload.
            Dim Readfile As New IO.StreamReader("mtcontrol\majitimersettings.txt", System.Text.Encoding.GetEncoding("shift_jis"))
            Settingfile = Readfile.ReadToEnd
            Readfile.Close()
            ' One value per CRLF-separated line, the same layout that String.Join produces in
            ' UpdateSettings.
            Settingrec = Split(Settingfile, vbCrLf)
            Soundname = Settingrec(0)
            Skincolor = Settingrec(1)
            UsertrainingMinute = Settingrec(2)
            UsertrainingSecond = Settingrec(3)
            UserintervalMinute = Settingrec(4)
            UserintervalSecond = Settingrec(5)
        End If
        ' These fields are untyped, so without a file they are Nothing. VB compares Nothing equal
        ' to "", which means each default applies both when the file is missing and when its line
        ' is empty.
        If Soundname = "" Then
            Soundname = "c:\windows\media\chimes.wav"
            Settingrec(0) = Soundname
        End If
        If Skincolor = "" Then
            Skincolor = "black"
            Settingrec(1) = Skincolor
        End If
        If UsertrainingMinute = "" Then
            UsertrainingMinute = "00"
            Settingrec(2) = UsertrainingMinute
        End If
        If UsertrainingSecond = "" Then
            UsertrainingSecond = "00"
            Settingrec(3) = UsertrainingSecond
        End If
        If UserintervalMinute = "" Then
            UserintervalMinute = "00"
            Settingrec(4) = UserintervalMinute
        End If
        If UserintervalSecond = "" Then
            UserintervalSecond = "00"
            Settingrec(5) = UserintervalSecond
        End If


        ' Runs only after Skincolor is settled, so the images match the loaded or default skin.
        Setskincolor()
    End Sub

    '------------------------------------------------------------
    'フォーム操作処理
    '------------------------------------------------------------
    '---------------------------------------------------------
    '画面移動処理
    '---------------------------------------------------------
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseDown
        ' Any press on the form body also silences a playing alarm or sound preview.
        My.Computer.Audio.Stop() '起動アラームを停止
        Startpositionx = Me.Left
        Startpositiony = Me.Top
        ' The window origin and the cursor are both taken in screen coordinates, so moving the
        ' window does not shift the reference point during the drag.
        X = Cursor.Position.X
        Y = Cursor.Position.Y
        Clickchecker = "window"
    End Sub
    Private Sub Form1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' Only acts between MouseDown and MouseUp, while Clickchecker is "window".
        If Clickchecker = "window" Then
            X2 = Cursor.Position.X
            Y2 = Cursor.Position.Y
            ' New position is the start position plus the cursor movement. For example, with Left
            ' 100 and cursor X 500 at press, a cursor at X 530 gives Left 130.
            Me.Left = X2 - X + Startpositionx
            Me.Top = Y2 - Y + Startpositiony
        End If
    End Sub
    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseUp
        Clickchecker = ""
    End Sub
    '------------------------------------------------------------
    'スキンチェンジ
    '------------------------------------------------------------
    Private Sub Form1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        '黒赤オレンジ黄緑黒
        Select Case Skincolor
            ' Fixed cycle order ending at "fire". "fire" and any unknown name fall to Case Else
            ' and return to "black", so repeated double-clicks loop.
            Case "black"
                Skincolor = "white"
            Case "white"
                Skincolor = "red"
            Case "red"
                Skincolor = "orange"
            Case "orange"
                Skincolor = "yellow"
            Case "yellow"
                Skincolor = "green"
            Case "green"
                Skincolor = "blue"
            Case "blue"
                Skincolor = "navy"
            Case "navy"
                Skincolor = "perple"
            Case "perple"
                Skincolor = "fire"
            Case Else
                Skincolor = "black"
        End Select
        ' The images change first, then the new skin is saved so the next launch restores it.
        Setskincolor()
        UpdateSettings()
    End Sub

    '------------------------------------------------------------
    'ボタン操作
    '------------------------------------------------------------
    '---------------------------------------------------------
    '0設定
    '---------------------------------------------------------
    Private Sub PictureBoxReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxReset.Click
        ' The Reset button is hidden while a timer runs, so this only clears the idle display back
        ' to a zeroed stopwatch.
        My.Computer.Audio.Stop()
        Inputcounter = 0
        Inputchecker = ""
        LabelMinute.Text = String.Format("{0:00}", 0)
        LabelSecond.Text = String.Format("{0:00}", 0)
        LabelMode.Text = "STOP WATCH"
        Second = 0
        Minute = 0
        ' Zeroing the Last fields lets the next adjust press switch the mode to TIMER.
        Lastmillisec = 0
        Lastsecond = 0
        Lastminute = 0
        LabelRound.Visible = False
        ' Interval phases dim the mode label, so it is re-enabled here.
        If LabelMode.Enabled = False Then
            LabelMode.Enabled = True
        End If
        PictureBoxSound.Visible = False

        PictureBoxStart.Visible = True
        ButtonKettei.Visible = False
        ButtonCansel.Visible = False
    End Sub
    '------------------------------------------------------------
    'デジタルアップボタンクリック処理
    '------------------------------------------------------------
    Private Sub PictureBoxMinute_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxMinute.MouseDown
        ' Switches to TIMER only when no stopped run is pending and the form is not editing Set
        ' Training or Set Interval; in those edit modes the label stays as it is.
        If Lastsecond = 0 And Lastminute = 0 And Lastmillisec = 0 And LabelMode.Text Like "Set*" = False Then
            LabelMode.Text = "TIMER"
            LabelRound.Visible = False
        End If
        Inputchecker = "minute"
        TimerMouse.Start()
        ' Starts from the current display text, converted implicitly; "07" becomes 7.
        Inputcounter = LabelMinute.Text
    End Sub
    Private Sub PictureBoxMinute_MouseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxMinute.MouseUp
        TimerMouse.Stop()
        ' A plain click adds exactly one step. Once the counter reaches 60 a click adds nothing;
        ' after a hold it adds one more only below that point.
        If Inputcounter < 60 Then
            Inputcounter = Inputcounter + 1
        End If
        Inputchecker = ""
        LabelMinute.Text = String.Format("{0:00}", Inputcounter)
        ' Cleared so the next press reloads the value from the label.
        Inputcounter = 0


    End Sub
    Private Sub PictureBoxSecond_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxSecond.MouseDown
        If Lastsecond = 0 And Lastminute = 0 And Lastmillisec = 0 And LabelMode.Text Like "Set*" = False Then
            LabelMode.Text = "TIMER"
            LabelRound.Visible = False
        End If
        Inputchecker = "second"
        TimerMouse.Start()
        Inputcounter = LabelSecond.Text
    End Sub
    Private Sub PictureBoxSecond_MouseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxSecond.MouseUp
        TimerMouse.Stop()
        ' For seconds a click stops adding at 59, the largest valid second.
        If Inputcounter < 59 Then
            Inputcounter = Inputcounter + 1
        End If
        Inputchecker = ""
        ' The d2 format pads to two digits, e.g. 8 becomes "08".
        LabelSecond.Text = String.Format("{0:d2}", Inputcounter)
        Inputcounter = 0
    End Sub
    ''' <summary>
    ''' Each tick adds 1, plus one more step each above 10, 20 and 30, so a long hold speeds up. The
    ''' checks use the already-raised value: 25 goes to 28 and 35 to 39, and the upper limits keep
    ''' steps single near the cap.
    ''' </summary>
    Private Sub TimerMouse_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMouse.Tick
        '長押しで加算数が増えていく処理
        If Inputcounter > 10 And Inputcounter < 59 Then
            Inputcounter = Inputcounter + 1
        End If
        If Inputcounter > 20 And Inputcounter < 58 Then
            Inputcounter = Inputcounter + 1
        End If
        If Inputcounter > 30 And Inputcounter < 57 Then
            Inputcounter = Inputcounter + 1
        End If
        Inputcounter = Inputcounter + 1

        ' A hold stops at 99 for minutes and 59 for seconds; reaching the cap also stops
        ' TimerMouse.
        If Inputchecker = "minute" Then
            If Inputcounter >= 99 Then
                Inputcounter = 99
                TimerMouse.Stop()
            End If
            LabelMinute.Text = String.Format("{0:d2}", Inputcounter)
        Else
            If Inputcounter >= 59 Then
                Inputcounter = 59
                TimerMouse.Stop()
            End If
            LabelSecond.Text = String.Format("{0:d2}", Inputcounter)
        End If
    End Sub
    '------------------------------------------------------------
    'その他の挙動
    '------------------------------------------------------------
    Private Sub LabelClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelClose.Click
        ' The sound plays as a background loop, so it is stopped before the form closes.
        My.Computer.Audio.Stop()
        Close()
    End Sub
    Private Sub PictureBoxStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxStop.Click
        ' Setstop stops whichever timer matches LabelMode.Text and records the current Minute and
        ' Second.
        My.Computer.Audio.Stop()
        '処理を停止
        Setstop()
    End Sub
    '------------------------------------------------------------
    'タイマー起動
    '------------------------------------------------------------
    Private Sub PictureBoxStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxStart.Click
        My.Computer.Audio.Stop() '起動アラームを停止
        ' Reference time for both tick handlers; elapsed seconds are always measured from this
        ' moment.
        Starttime = TimeOfDay
        '実行中のアイコン
        PictureBoxStop.Visible = True
        PictureBoxMinute.Visible = False
        PictureBoxSecond.Visible = False
        PictureBoxReset.Visible = False
        PictureBoxSound.Visible = False
        PictureBoxAlarmstop.Visible = False
        PictureBoxRarmen.Visible = False
        PictureBoxGong.Visible = False
        PictureBoxStart.Visible = False
        ' The labels are read as start values; the string-to-integer conversion is implicit.
        Startminute = LabelMinute.Text
        Startsecond = LabelSecond.Text
        Minute = LabelMinute.Text
        Second = LabelSecond.Text
        '画面遷移ラベル
        Select Case LabelMode.Text
            ' Only the exact text "STOP WATCH" counts up. Every other mode text (TIMER, the ラ
            ' presets, LOOP modes) counts down.
            Case "STOP WATCH"
                TimerStopwatch.Start()
            Case Else
                ' Second becomes total seconds, e.g. 03:30 gives 210. Secdone = 211 can never
                ' equal the first elapsed value of 0, so the first tick refreshes the display
                ' immediately.
                Second = Minute * 60 + LabelSecond.Text
                Secdone = Second + 1
                TimerTimer.Start()
        End Select

    End Sub
    '------------------------------------------------------------
    'タイマー処理
    '------------------------------------------------------------
    Private Sub TimerStopwatch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerStopwatch.Tick
        '割る１０秒の停止 Modで実行24行目の合計時間で正時を0にするかぎ
        Millisec = Millisec + 1
        ' The colon lights five ticks after each second change and is dimmed at the change, which
        ' makes it blink.
        If Millisec = 5 Then
            LabelColon.Enabled = True
        End If
        ' Whole seconds since Starttime, recomputed every tick, so an irregular tick rate does not
        ' add drift.
        Second = DateDiff("s", Starttime, TimeOfDay)
        If Second <> Secdone Then
            Secdone = Second
            ' Total seconds modulo 60 for the display. Starting at 01:50, 15 elapsed seconds give
            ' (60 + 50 + 15) Mod 60 = 5, shown as "05".
            Second = (Startminute * 60 + Startsecond + Second) Mod 60
            LabelSecond.Text = String.Format("{0:d2}", Second)
            LabelColon.Enabled = False
            '13行目を0.5秒表示
            Millisec = 0
            '16行目割る１０実行(処理を停止する)
            If (Second Mod 10 = 0 Or Second = 0) AndAlso Sec10done <> Second Then
                ' Recording the mark keeps each ten-second boundary from being handled on more
                ' than one tick.
                Sec10done = Second
                If Second = 0 Then
                    ' At each new minute the minute is rebuilt from total seconds. Starting at
                    ' 01:50 with 10 elapsed seconds gives 120, and Floor(120 / 60) = 2.
                    Minute = DateDiff("s", Starttime, TimeOfDay) + Startminute * 60 + Startsecond
                    Minute = Math.Floor(Minute / 60)
                    LabelMinute.Text = String.Format("{0:d2}", Minute)
                    ' Stop then Start restarts the timer's interval from this point.
                    TimerStopwatch.Stop()

                    TimerStopwatch.Start()

                End If
                ' From 100 minutes on the display is held at 99:59 and counting stops.
                If Minute > 99 Then
                    LabelMinute.Text = 99
                    LabelSecond.Text = 59
                    TimerStopwatch.Stop()
                End If
            End If
        End If
    End Sub
    Private Sub TimerTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTimer.Tick
        ' Counts down from 10 each second; the colon lights when it reaches 5.
        Millisec = Millisec - 1
        If Millisec = 5 Then
            LabelColon.Enabled = True
        End If
        ' Whole seconds since Starttime, the same measure the stopwatch uses.
        Second = DateDiff("s", Starttime, TimeOfDay)
        If Second <> Secdone Then
            Secdone = Second
            ' Remaining total seconds modulo 60. When it hits 0, Minute is lowered by the borrow
            ' below before the next second is shown.
            Second = (Startminute * 60 + Startsecond - Second) Mod 60
            ' Minute is displayed before the borrow. Starting at 02:00, the first tick shows 02:00
            ' and sets Minute 1; one second later (120 - 1) Mod 60 = 59 shows 01:59.
            LabelMinute.Text = String.Format("{0:00}", Minute)
            LabelSecond.Text = String.Format("{0:00}", Second)
            Millisec = 10
            ' After a :00 second is displayed, one minute is taken ahead of time so the next
            ' second reads one minute less with 59 seconds. At 00:00 nothing is borrowed, which
            ' leads to the end check.
            If Second <= 0 Then
                If Minute > 0 Then
                    Minute = Minute - 1
                    Second = 59
                    TimerTimer.Stop()
                    TimerTimer.Start()
                End If
            End If

            LabelColon.Enabled = False
            '間隔が終了した時の処理
            If Minute = 0 And Second = 0 And Millisec = 10 Then
                'ラウンド開始
                If LabelMode.Text Like "LOOP*" Then
                    ' Each loop preset alternates a work text and a matching " I" interval text,
                    ' and the phase that just ended picks the other's duration. "LOOP 3m" ending
                    ' loads 1 minute as "LOOP 3m I", which then loads 3 minutes. Second is 0 here,
                    ' so cases that set only Minute give mm:00.
                    Select Case LabelMode.Text
                        Case "LOOP 3m"
                            Minute = 1
                            LabelMode.Text = "LOOP 3m I"
                        Case "LOOP 3m I"
                            Minute = 3
                            LabelMode.Text = "LOOP 3m"
                        Case "LOOP 2.5m"
                            Minute = 1
                            LabelMode.Text = "LOOP 2.5m I"
                        Case "LOOP 2.5m I"
                            Minute = 2
                            Second = 30
                            LabelMode.Text = "LOOP 2.5m"
                        Case "LOOP 2m"
                            Minute = 1
                            LabelMode.Text = "LOOP 2m I"
                        Case "LOOP 2m I"
                            Minute = 2
                            LabelMode.Text = "LOOP 2m"
                        Case "LOOP 1.5m"
                            ' Minute is already 0, so this interval is 00:30.
                            Second = 30
                            LabelMode.Text = "LOOP 1.5m I"
                        Case "LOOP 1.5m I"
                            Minute = 1
                            Second = 30
                            LabelMode.Text = "LOOP 1.5m"
                        Case "LOOP 1m"
                            Second = 30
                            LabelMode.Text = "LOOP 1m I"
                        Case "LOOP 1m I"
                            Minute = 1
                            Second = 0
                            LabelMode.Text = "LOOP 1m"
                        Case "LOOP +"
                            ' The user values are strings such as "02" and are converted to
                            ' integers on assignment.
                            Minute = UserintervalMinute
                            Second = UserintervalSecond '例 1[sec]
                            LabelMode.Text = "LOOP + I"
                        Case "LOOP + I"
                            Minute = UsertrainingMinute
                            Second = UsertrainingSecond  '例 1[sec]
                            LabelMode.Text = "LOOP +"
                    End Select

                    ' In loop modes TimerStopsound cuts the alarm after one of its intervals, so
                    ' the next phase is not drowned out.
                    TimerStopsound.Start()
                    '再スタートさせたい場合、最初に時間を止める
                    'タイマーを再びスタートさせるのに必要
                    TimerTimer.Stop()
                    TimerTimer.Start()
                    '現在の時刻をスタート時刻に再セットし
                    'スタート値をラベルの値に再セットしないと
                    'タイマーが元の値に戻る
                    Starttime = TimeOfDay
                    Startminute = Minute
                    Startsecond = Second
                    Millisec = 10
                    LabelMinute.Text = String.Format("{0:00}", Minute)
                    LabelSecond.Text = String.Format("{0:00}", Second)
                    ' Interval phases dim the labels. Only entering a work phase increments Round,
                    ' so the R number counts work rounds: R1, interval, R2.
                    If LabelMode.Text Like "* I" Then
                        LabelRound.Enabled = False
                        LabelMode.Enabled = False
                    Else
                        Round = Round + 1
                        LabelRound.Enabled = True
                        LabelMode.Enabled = True
                    End If
                    LabelRound.Text = "R" & Round
                Else
                    ' A non-loop countdown ends here. TimerTimer is stopped explicitly because
                    ' LabelMode is set to "STOP WATCH" before Setstop, which then stops
                    ' TimerStopwatch instead.
                    TimerTimer.Stop()
                    LabelMode.Text = "STOP WATCH"
                    Setstop()
                End If
                LabelColon.Enabled = True
                ' Loops until stopped: by TimerStopsound in loop modes, otherwise by the
                ' alarm-stop button or any handler that calls Audio.Stop.
                My.Computer.Audio.Play(Soundname, AudioPlayMode.BackgroundLoop)
                PictureBoxAlarmstop.Visible = True
            End If
        End If

    End Sub
    '------------------------------------------------------------
    '関数
    '------------------------------------------------------------
    '---------------------------------------------------------
    'スキンチェンジ
    '---------------------------------------------------------
    Private Sub Setskincolor()
        ' Each part loads from StartupPath\mtcontrol\<skin><part>.png and is replaced only if that
        ' file exists, so a skin with missing files keeps the earlier images for those parts.
        If IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "case.png") Then
            BackgroundImage = Image.FromFile(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "case.png")
        End If
        If IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "minute.png") Then
            PictureBoxMinute.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "minute.png")
        End If
        If IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "second.png") Then
            PictureBoxSecond.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "second.png")
        End If
        If IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "start.png") Then
            PictureBoxStart.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "start.png")
        End If
        If IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "stop.png") Then
            PictureBoxStop.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "stop.png")
        End If
        If IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "reset.png") Then
            PictureBoxReset.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "reset.png")
            ' The loop-reset button reuses the reset image.
            PictureBoxLoopreset.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "\mtcontrol\" & Skincolor & "reset.png")

        End If

    End Sub

    '------------------------------------------------------------
    '停止中アイコン表示
    '------------------------------------------------------------
    Private Sub Setstop()
        ' Hides the running and editing controls and shows the idle ones.
        PictureBoxStop.Visible = False
        ButtonKettei.Visible = False
        ButtonCansel.Visible = False
        PictureBoxLoopreset.Visible = False
        PictureBoxStart.Visible = True
        PictureBoxMinute.Visible = True
        PictureBoxSecond.Visible = True
        PictureBoxReset.Visible = True
        PictureBoxSound.Visible = True
        PictureBoxRarmen.Visible = True
        PictureBoxGong.Visible = True
        ' The labels are re-enabled only when the mode text does not end in "I". Stopping during
        ' an interval phase leaves them dimmed.
        If LabelMode.Enabled = False And LabelMode.Text Like "*I" = False Then
            LabelMode.Enabled = True
            LabelRound.Enabled = True
        End If
        If LabelColon.Enabled = False Then
            LabelColon.Enabled = True
        End If
        ' The label text decides which timer stops; every text other than "STOP WATCH" belongs to
        ' TimerTimer.
        If LabelMode.Text = "STOP WATCH" Then
            TimerStopwatch.Stop()
        Else
            TimerTimer.Stop()
        End If
        ' Snapshot of the stopped position. Nonzero values keep the adjust buttons from resetting
        ' the mode to TIMER.
        Lastsecond = Second
        Lastminute = Minute
    End Sub
    '------------------------------------------------------------
    'オプション機能
    '------------------------------------------------------------
    '------------------------------------------------------------
    '音データ選択
    '------------------------------------------------------------
    Private Sub PictureBoxSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxSound.Click
        Dim soundDialog As New System.Windows.Forms.OpenFileDialog()
        '保存するファイル名を設定する
        '保存ファイル名は前回と同じものを使用する
        'Windowsの文字列処理
        Filename = Split(Soundname, "\")
        soundDialog.FileName = Filename(UBound(Filename))
        '保存したフォルダを設定するため前にひとつしたのフォルダを計算
        For K = 0 To UBound(Filename) - 1
            If K = 0 Then
                soundDialog.InitialDirectory = Filename(K)
            Else
                soundDialog.InitialDirectory = soundDialog.InitialDirectory & "\" & Filename(K)
            End If
        Next
        soundDialog.Filter = _
            "WAVEファイル(*.wav)|*.wav"
        soundDialog.FilterIndex = 2
        '[ファイルの種類]は何番目を初期表示するか。
        soundDialog.Title = "アラーム音の変更（wave形式のみ有効）"
        '[ファイルの場所]は前回と同じフォルダを表示する
        soundDialog.RestoreDirectory = True
        '保存時にファイル名がある場合に警告するようにする
        soundDialog.CheckFileExists = True
        'すでにあるファイル名を指定した場合に警告する
        soundDialog.CheckPathExists = True

        ' Nothing changes unless the dialog returns OK.
        If soundDialog.ShowDialog() = _
            System.Windows.Forms.DialogResult.OK Then
            ' Settingしていない場合ファイルを書き込む
            If IO.Directory.Exists("mtcontrol") = False Then
                IO.Directory.CreateDirectory("mtcontrol")
            End If
            Soundname = soundDialog.FileName
            ' Plays the chosen file as a looping preview. It keeps playing until a handler that
            ' calls Audio.Stop runs, such as dragging the form, Start, Reset or close.
            My.Computer.Audio.Play(Soundname, AudioPlayMode.BackgroundLoop)
            ' Saves all six settings with the new sound path.
            UpdateSettings()
        End If
    End Sub
    '------------------------------------------------------------
    'サウンドの停止
    '------------------------------------------------------------
    Private Sub PictureBoxAlarmstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxAlarmstop.Click
        ' Silences the alarm and hides the button until the next alarm.
        My.Computer.Audio.Stop()
        PictureBoxAlarmstop.Visible = False
    End Sub
    '------------------------------------------------------------
    'ラス前起動
    '------------------------------------------------------------
    Private Sub PictureBoxRarmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxRarmen.Click
        LabelRound.Visible = False

        ' Cycles the preset minute 00 → 03 → 04 → 05 → 00. Any other minute value is left as it
        ' is, but the seconds are still zeroed.
        Select Case LabelMinute.Text
            Case "00"
                LabelMinute.Text = String.Format("{0:00}", 3)
            Case "03"
                LabelMinute.Text = String.Format("{0:00}", 4)
            Case "04"
                LabelMinute.Text = String.Format("{0:00}", 5)
            Case "05"
                LabelMinute.Text = String.Format("{0:00}", 0)
        End Select
        LabelSecond.Text = String.Format("{0:00}", 0)

        ' The mode text begins with "TIMER(", not "STOP WATCH", "Set" or "LOOP", so Start runs a
        ' plain countdown that ends in stopwatch mode.
        LabelMode.Text = "TIMER(ラ " & LabelMinute.Text & ")"

    End Sub
    '------------------------------------------------------------
    'トレーニングモード
    '------------------------------------------------------------
    Private Sub PictureBoxGong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxGong.Click
        ' Steps through LOOP + → 3m → 2.5m → 2m → 1.5m → 1m. "LOOP 1m" and any non-loop text fall
        ' to Case Else.
        Select Case LabelMode.Text
            Case "LOOP +"
                LabelMode.Text = "LOOP 3m"
                LabelMinute.Text = String.Format("{0:00}", 3)
                LabelSecond.Text = String.Format("{0:00}", 0)
            Case "LOOP 3m"
                LabelMode.Text = "LOOP 2.5m"
                LabelMinute.Text = String.Format("{0:00}", 2)
                LabelSecond.Text = String.Format("{0:00}", 30)
            Case "LOOP 2.5m"
                LabelMode.Text = "LOOP 2m"
                LabelMinute.Text = String.Format("{0:00}", 2)
                LabelSecond.Text = String.Format("{0:00}", 0)
            Case "LOOP 2m"
                LabelMode.Text = "LOOP 1.5m"
                LabelMinute.Text = String.Format("{0:00}", 1)
                LabelSecond.Text = String.Format("{0:00}", 30)
            Case "LOOP 1.5m"
                LabelMode.Text = "LOOP 1m"
                LabelMinute.Text = String.Format("{0:00}", 1)
                LabelSecond.Text = String.Format("{0:00}", 0)
            Case Else
                ' The stored strings such as "00" compare numerically with 0. "LOOP +" is offered
                ' only when a nonzero training time exists.
                If UsertrainingMinute = 0 And UsertrainingSecond = 0 Then
                    LabelMode.Text = "LOOP 3m"
                    LabelMinute.Text = String.Format("{0:00}", 3)
                    LabelSecond.Text = String.Format("{0:00}", 0)
                Else
                    LabelMode.Text = "LOOP +"
                    LabelMinute.Text = String.Format("{0:00}", UsertrainingMinute)
                    LabelSecond.Text = String.Format("{0:00}", UsertrainingSecond)
                End If
        End Select
        ' Each preset choice restarts the round count at R1.
        Round = 1
        LabelRound.Visible = True
        LabelRound.Text = "R" & Round

    End Sub
    ''' <summary>
    ''' Windows Forms raises Click before DoubleClick, so the preset has already advanced; this
    ''' handler then overwrites the labels to begin the two-step editor, Set Training then Set
    ''' Interval.
    ''' </summary>
    Private Sub PictureBoxGong_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxGong.DoubleClick
        PictureBoxReset.Visible = False
        PictureBoxLoopreset.Visible = True
        ' Start, sound and gong are hidden so no run can begin in the middle of the edit.
        PictureBoxStart.Visible = False
        PictureBoxSound.Visible = False
        PictureBoxGong.Visible = False
        ButtonKettei.Visible = True
        ButtonCansel.Visible = True
        LabelMode.Text = "Set Training"
        LabelMinute.Text = String.Format("{0:00}", UsertrainingMinute)
        LabelSecond.Text = String.Format("{0:00}", UsertrainingSecond)
        LabelRound.Visible = False
        MsgBox("トレーニング時間をセットして" & vbCrLf & _
               "[決定]をクリックしてください", , "トレーニングタイマー設定")

    End Sub

    ''' <summary>
    ''' One-shot: it stops itself on its first tick, so each Start gives one delayed alarm cut-off.
    ''' </summary>
    Private Sub TimerStopsound_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerStopsound.Tick
        My.Computer.Audio.Stop()
        TimerStopsound.Stop()
        PictureBoxAlarmstop.Visible = False
    End Sub
    Private Sub UpdateSettings()
        ' The folder is relative to the current working directory, the same place Form1_Load reads
        ' from.
        If IO.Directory.Exists("mtcontrol") = False Then
            IO.Directory.CreateDirectory("mtcontrol")
        End If
        ' All six slots are rebuilt from the current values, so every save writes the complete
        ' settings set.
        Settingrec(0) = Soundname
        Settingrec(1) = Skincolor
        Settingrec(2) = UsertrainingMinute
        Settingrec(3) = UsertrainingSecond
        Settingrec(4) = UserintervalMinute
        Settingrec(5) = UserintervalSecond

        Settingfile = String.Join(vbCrLf, Settingrec)
        ' False overwrites the file rather than appending to it. Shift-JIS matches the encoding
        ' Form1_Load reads.
        writer = New IO.StreamWriter("mtcontrol\majitimersettings.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
        writer.Write(Settingfile)
        writer.Close()

    End Sub

    Private Sub ButtonKettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKettei.Click
        ' First phase of the editor: accept the training time and move to Set Interval. Return
        ' keeps the same click from also saving an interval.
        If LabelMode.Text = "Set Training" Then
            '0のセットはしたくないので
            If LabelMinute.Text = "00" And LabelSecond.Text = "00" Then
                MsgBox("正しい値を入力してください。", MsgBoxStyle.Critical)
            Else
                MsgBox("トレーニング時間をセットしました" & vbCrLf & _
                   "インターバル時間をセットしてください" & vbCrLf & _
                   "[決]をクリックしてください", , "トレーニングタイマー設定")
                ' Training values are kept in memory only; they reach the file together with the
                ' interval below.
                UsertrainingMinute = LabelMinute.Text
                UsertrainingSecond = LabelSecond.Text
                LabelMode.Text = "Set Interval"
                LabelMinute.Text = String.Format("{0:00}", UserintervalMinute)
                LabelSecond.Text = String.Format("{0:00}", UserintervalSecond)
            End If
            Return
        End If
        ' Second phase: a 00:00 interval is refused and nothing is saved.
        If LabelMinute.Text = "00" And LabelSecond.Text = "00" Then
            MsgBox("正しい値を入力してください。", MsgBoxStyle.Critical)
            Return
        End If
        UserintervalMinute = LabelMinute.Text
        UserintervalSecond = LabelSecond.Text
        ' Both times are written only after the interval is accepted.
        UpdateSettings()

        MsgBox("トレーニング＆インターバルの設定を完了しました" & vbCrLf & _
               "オリジナル設定が利用できます")
        ' Restores the idle buttons, hides the edit controls and leaves "LOOP +" ready to start
        ' with the new training time.
        ButtonKettei.Visible = False
        ButtonCansel.Visible = False
        PictureBoxStart.Visible = True
        LabelRound.Visible = True
        PictureBoxReset.Visible = True
        PictureBoxLoopreset.Visible = False
        PictureBoxGong.Visible = True
        LabelMode.Text = "LOOP +"
        LabelMinute.Text = String.Format("{0:00}", UsertrainingMinute)
        LabelSecond.Text = String.Format("{0:00}", UsertrainingSecond)
    End Sub

    Private Sub PictureBoxLoopreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxLoopreset.Click
        ' Zeros the display during the editor so a new value can be entered from scratch.
        LabelMinute.Text = String.Format("{0:00}", 0)
        LabelSecond.Text = String.Format("{0:00}", 0)
    End Sub

    Private Sub ButtonCansel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCansel.Click
        ' Setstop sees a "Set ..." text and stops TimerTimer, which is idle during editing. A
        ' training time accepted in the first phase stays in memory without being saved.
        Setstop()
        LabelMinute.Text = String.Format("{0:00}", 0)
        LabelSecond.Text = String.Format("{0:00}", 0)
        ' Set after Setstop, so the form returns to a zeroed stopwatch.
        LabelMode.Text = "STOP WATCH"
    End Sub
End Class
