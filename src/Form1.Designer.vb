<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.LabelMinute = New System.Windows.Forms.Label()
        Me.LabelSecond = New System.Windows.Forms.Label()
        Me.LabelMode = New System.Windows.Forms.Label()
        Me.TimerMouse = New System.Windows.Forms.Timer(Me.components)
        Me.LabelClose = New System.Windows.Forms.Label()
        Me.TimerStopwatch = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PictureBoxStart = New System.Windows.Forms.PictureBox()
        Me.PictureBoxStop = New System.Windows.Forms.PictureBox()
        Me.PictureBoxMinute = New System.Windows.Forms.PictureBox()
        Me.PictureBoxSecond = New System.Windows.Forms.PictureBox()
        Me.PictureBoxSound = New System.Windows.Forms.PictureBox()
        Me.PictureBoxReset = New System.Windows.Forms.PictureBox()
        Me.PictureBoxAlarmstop = New System.Windows.Forms.PictureBox()
        Me.PictureBoxRarmen = New System.Windows.Forms.PictureBox()
        Me.PictureBoxGong = New System.Windows.Forms.PictureBox()
        Me.TimerStopsound = New System.Windows.Forms.Timer(Me.components)
        Me.LabelDebug = New System.Windows.Forms.Label()
        Me.LabelRound = New System.Windows.Forms.Label()
        Me.LabelColon = New System.Windows.Forms.Label()
        Me.ButtonKettei = New System.Windows.Forms.Button()
        Me.PictureBoxLoopreset = New System.Windows.Forms.PictureBox()
        Me.ButtonCansel = New System.Windows.Forms.Button()
        CType(Me.PictureBoxStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxReset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxAlarmstop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxRarmen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxGong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxLoopreset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelMinute
        '
        Me.LabelMinute.AutoSize = True
        Me.LabelMinute.BackColor = System.Drawing.Color.Transparent
        Me.LabelMinute.Cursor = System.Windows.Forms.Cursors.No
        Me.LabelMinute.Font = New System.Drawing.Font("HGSｺﾞｼｯｸE", 33.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMinute.ForeColor = System.Drawing.Color.Red
        Me.LabelMinute.Location = New System.Drawing.Point(17, 38)
        Me.LabelMinute.Name = "LabelMinute"
        Me.LabelMinute.Size = New System.Drawing.Size(68, 45)
        Me.LabelMinute.TabIndex = 4
        Me.LabelMinute.Text = "00"
        Me.LabelMinute.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSecond
        '
        Me.LabelSecond.AutoSize = True
        Me.LabelSecond.BackColor = System.Drawing.Color.Transparent
        Me.LabelSecond.Cursor = System.Windows.Forms.Cursors.No
        Me.LabelSecond.Font = New System.Drawing.Font("HGSｺﾞｼｯｸE", 33.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSecond.ForeColor = System.Drawing.Color.Red
        Me.LabelSecond.Location = New System.Drawing.Point(94, 38)
        Me.LabelSecond.Name = "LabelSecond"
        Me.LabelSecond.Size = New System.Drawing.Size(68, 45)
        Me.LabelSecond.TabIndex = 5
        Me.LabelSecond.Text = "00"
        Me.LabelSecond.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMode
        '
        Me.LabelMode.AutoSize = True
        Me.LabelMode.BackColor = System.Drawing.Color.Transparent
        Me.LabelMode.Cursor = System.Windows.Forms.Cursors.No
        Me.LabelMode.Font = New System.Drawing.Font("OCRB", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMode.ForeColor = System.Drawing.Color.Red
        Me.LabelMode.Location = New System.Drawing.Point(20, 18)
        Me.LabelMode.Name = "LabelMode"
        Me.LabelMode.Size = New System.Drawing.Size(118, 16)
        Me.LabelMode.TabIndex = 7
        Me.LabelMode.Text = "STOP WATCH"
        Me.LabelMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimerMouse
        '
        Me.TimerMouse.Interval = 200
        '
        'LabelClose
        '
        Me.LabelClose.AutoSize = True
        Me.LabelClose.BackColor = System.Drawing.Color.Transparent
        Me.LabelClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelClose.ForeColor = System.Drawing.Color.White
        Me.LabelClose.Location = New System.Drawing.Point(173, 16)
        Me.LabelClose.Name = "LabelClose"
        Me.LabelClose.Size = New System.Drawing.Size(17, 12)
        Me.LabelClose.TabIndex = 8
        Me.LabelClose.Text = "×"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PictureBoxStart
        '
        Me.PictureBoxStart.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxStart.Image = CType(resources.GetObject("PictureBoxStart.Image"), System.Drawing.Image)
        Me.PictureBoxStart.Location = New System.Drawing.Point(101, 89)
        Me.PictureBoxStart.Name = "PictureBoxStart"
        Me.PictureBoxStart.Size = New System.Drawing.Size(40, 40)
        Me.PictureBoxStart.TabIndex = 13
        Me.PictureBoxStart.TabStop = False
        '
        'PictureBoxStop
        '
        Me.PictureBoxStop.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxStop.Image = CType(resources.GetObject("PictureBoxStop.Image"), System.Drawing.Image)
        Me.PictureBoxStop.Location = New System.Drawing.Point(101, 89)
        Me.PictureBoxStop.Name = "PictureBoxStop"
        Me.PictureBoxStop.Size = New System.Drawing.Size(40, 40)
        Me.PictureBoxStop.TabIndex = 14
        Me.PictureBoxStop.TabStop = False
        '
        'PictureBoxMinute
        '
        Me.PictureBoxMinute.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxMinute.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxMinute.Image = CType(resources.GetObject("PictureBoxMinute.Image"), System.Drawing.Image)
        Me.PictureBoxMinute.Location = New System.Drawing.Point(13, 89)
        Me.PictureBoxMinute.Name = "PictureBoxMinute"
        Me.PictureBoxMinute.Size = New System.Drawing.Size(40, 40)
        Me.PictureBoxMinute.TabIndex = 15
        Me.PictureBoxMinute.TabStop = False
        '
        'PictureBoxSecond
        '
        Me.PictureBoxSecond.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxSecond.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxSecond.Image = CType(resources.GetObject("PictureBoxSecond.Image"), System.Drawing.Image)
        Me.PictureBoxSecond.Location = New System.Drawing.Point(57, 89)
        Me.PictureBoxSecond.Name = "PictureBoxSecond"
        Me.PictureBoxSecond.Size = New System.Drawing.Size(40, 40)
        Me.PictureBoxSecond.TabIndex = 16
        Me.PictureBoxSecond.TabStop = False
        '
        'PictureBoxSound
        '
        Me.PictureBoxSound.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxSound.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxSound.Image = CType(resources.GetObject("PictureBoxSound.Image"), System.Drawing.Image)
        Me.PictureBoxSound.Location = New System.Drawing.Point(169, 33)
        Me.PictureBoxSound.Name = "PictureBoxSound"
        Me.PictureBoxSound.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxSound.TabIndex = 17
        Me.PictureBoxSound.TabStop = False
        '
        'PictureBoxReset
        '
        Me.PictureBoxReset.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxReset.BackgroundImage = CType(resources.GetObject("PictureBoxReset.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxReset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxReset.InitialImage = Nothing
        Me.PictureBoxReset.Location = New System.Drawing.Point(147, 89)
        Me.PictureBoxReset.Name = "PictureBoxReset"
        Me.PictureBoxReset.Size = New System.Drawing.Size(20, 40)
        Me.PictureBoxReset.TabIndex = 18
        Me.PictureBoxReset.TabStop = False
        '
        'PictureBoxAlarmstop
        '
        Me.PictureBoxAlarmstop.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxAlarmstop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxAlarmstop.Image = CType(resources.GetObject("PictureBoxAlarmstop.Image"), System.Drawing.Image)
        Me.PictureBoxAlarmstop.Location = New System.Drawing.Point(170, 108)
        Me.PictureBoxAlarmstop.Name = "PictureBoxAlarmstop"
        Me.PictureBoxAlarmstop.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxAlarmstop.TabIndex = 19
        Me.PictureBoxAlarmstop.TabStop = False
        '
        'PictureBoxRarmen
        '
        Me.PictureBoxRarmen.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxRarmen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxRarmen.Image = CType(resources.GetObject("PictureBoxRarmen.Image"), System.Drawing.Image)
        Me.PictureBoxRarmen.Location = New System.Drawing.Point(169, 56)
        Me.PictureBoxRarmen.Name = "PictureBoxRarmen"
        Me.PictureBoxRarmen.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxRarmen.TabIndex = 20
        Me.PictureBoxRarmen.TabStop = False
        '
        'PictureBoxGong
        '
        Me.PictureBoxGong.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxGong.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxGong.Image = CType(resources.GetObject("PictureBoxGong.Image"), System.Drawing.Image)
        Me.PictureBoxGong.Location = New System.Drawing.Point(170, 82)
        Me.PictureBoxGong.Name = "PictureBoxGong"
        Me.PictureBoxGong.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxGong.TabIndex = 21
        Me.PictureBoxGong.TabStop = False
        '
        'TimerStopsound
        '
        Me.TimerStopsound.Interval = 10000
        '
        'LabelDebug
        '
        Me.LabelDebug.AutoSize = True
        Me.LabelDebug.Location = New System.Drawing.Point(115, 27)
        Me.LabelDebug.Name = "LabelDebug"
        Me.LabelDebug.Size = New System.Drawing.Size(0, 12)
        Me.LabelDebug.TabIndex = 22
        '
        'LabelRound
        '
        Me.LabelRound.AutoSize = True
        Me.LabelRound.BackColor = System.Drawing.Color.Transparent
        Me.LabelRound.Cursor = System.Windows.Forms.Cursors.No
        Me.LabelRound.Font = New System.Drawing.Font("HGSｺﾞｼｯｸE", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelRound.ForeColor = System.Drawing.Color.Red
        Me.LabelRound.Location = New System.Drawing.Point(124, 18)
        Me.LabelRound.Name = "LabelRound"
        Me.LabelRound.Size = New System.Drawing.Size(17, 16)
        Me.LabelRound.TabIndex = 23
        Me.LabelRound.Text = "0"
        Me.LabelRound.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelRound.Visible = False
        '
        'LabelColon
        '
        Me.LabelColon.AutoSize = True
        Me.LabelColon.BackColor = System.Drawing.Color.Transparent
        Me.LabelColon.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelColon.ForeColor = System.Drawing.Color.Red
        Me.LabelColon.Location = New System.Drawing.Point(76, 31)
        Me.LabelColon.Name = "LabelColon"
        Me.LabelColon.Size = New System.Drawing.Size(30, 48)
        Me.LabelColon.TabIndex = 24
        Me.LabelColon.Text = ":"
        Me.LabelColon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonKettei
        '
        Me.ButtonKettei.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonKettei.ForeColor = System.Drawing.Color.Black
        Me.ButtonKettei.Location = New System.Drawing.Point(101, 89)
        Me.ButtonKettei.Name = "ButtonKettei"
        Me.ButtonKettei.Size = New System.Drawing.Size(40, 40)
        Me.ButtonKettei.TabIndex = 25
        Me.ButtonKettei.Text = "SET決定"
        Me.ButtonKettei.UseVisualStyleBackColor = True
        Me.ButtonKettei.Visible = False
        '
        'PictureBoxLoopreset
        '
        Me.PictureBoxLoopreset.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxLoopreset.BackgroundImage = CType(resources.GetObject("PictureBoxLoopreset.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxLoopreset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxLoopreset.InitialImage = Nothing
        Me.PictureBoxLoopreset.Location = New System.Drawing.Point(147, 89)
        Me.PictureBoxLoopreset.Name = "PictureBoxLoopreset"
        Me.PictureBoxLoopreset.Size = New System.Drawing.Size(20, 40)
        Me.PictureBoxLoopreset.TabIndex = 26
        Me.PictureBoxLoopreset.TabStop = False
        '
        'ButtonCansel
        '
        Me.ButtonCansel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonCansel.ForeColor = System.Drawing.Color.Black
        Me.ButtonCansel.Location = New System.Drawing.Point(172, 91)
        Me.ButtonCansel.Name = "ButtonCansel"
        Me.ButtonCansel.Size = New System.Drawing.Size(17, 37)
        Me.ButtonCansel.TabIndex = 27
        Me.ButtonCansel.Text = "止"
        Me.ButtonCansel.UseVisualStyleBackColor = True
        Me.ButtonCansel.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Green
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(200, 140)
        Me.Controls.Add(Me.ButtonCansel)
        Me.Controls.Add(Me.PictureBoxLoopreset)
        Me.Controls.Add(Me.ButtonKettei)
        Me.Controls.Add(Me.LabelRound)
        Me.Controls.Add(Me.LabelDebug)
        Me.Controls.Add(Me.PictureBoxGong)
        Me.Controls.Add(Me.PictureBoxRarmen)
        Me.Controls.Add(Me.PictureBoxAlarmstop)
        Me.Controls.Add(Me.PictureBoxReset)
        Me.Controls.Add(Me.PictureBoxSound)
        Me.Controls.Add(Me.PictureBoxSecond)
        Me.Controls.Add(Me.PictureBoxMinute)
        Me.Controls.Add(Me.PictureBoxStop)
        Me.Controls.Add(Me.PictureBoxStart)
        Me.Controls.Add(Me.LabelClose)
        Me.Controls.Add(Me.LabelMode)
        Me.Controls.Add(Me.LabelSecond)
        Me.Controls.Add(Me.LabelMinute)
        Me.Controls.Add(Me.LabelColon)
        Me.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "Location", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.Location
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "まじたイマー"
        Me.TopMost = True
        CType(Me.PictureBoxStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSecond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxReset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxAlarmstop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxRarmen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxGong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxLoopreset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelMinute As System.Windows.Forms.Label
    Friend WithEvents LabelSecond As System.Windows.Forms.Label
    Friend WithEvents LabelMode As System.Windows.Forms.Label
    Friend WithEvents TimerMouse As System.Windows.Forms.Timer
    Friend WithEvents LabelClose As System.Windows.Forms.Label
    Friend WithEvents TimerStopwatch As System.Windows.Forms.Timer
    Friend WithEvents TimerTimer As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBoxStart As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxStop As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxMinute As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxSecond As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxSound As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxReset As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxAlarmstop As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxRarmen As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxGong As System.Windows.Forms.PictureBox
    Friend WithEvents TimerStopsound As System.Windows.Forms.Timer
    Friend WithEvents LabelDebug As System.Windows.Forms.Label
    Friend WithEvents LabelRound As System.Windows.Forms.Label
    Friend WithEvents LabelColon As System.Windows.Forms.Label
    Friend WithEvents ButtonKettei As System.Windows.Forms.Button
    Friend WithEvents PictureBoxLoopreset As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonCansel As System.Windows.Forms.Button

End Class
