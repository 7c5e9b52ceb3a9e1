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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem_TextFile = New System.Windows.Forms.MenuItem()
        Me.MenuItem_OpenTextFile = New System.Windows.Forms.MenuItem()
        Me.MenuItem_SaveTextFile = New System.Windows.Forms.MenuItem()
        Me.MenuItem_SaveAsTextFile = New System.Windows.Forms.MenuItem()
        Me.MenuItem_License = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Quit = New System.Windows.Forms.MenuItem()
        Me.GroupBox_MP3 = New System.Windows.Forms.GroupBox()
        Me.Cmd_InsertElapsedTime = New System.Windows.Forms.Button()
        Me.Label_Sound = New System.Windows.Forms.Label()
        Me.HScrollBar_SoundValue = New System.Windows.Forms.HScrollBar()
        Me.Label_SoundValue = New System.Windows.Forms.Label()
        Me.DomainUpDown_PlaySpeed = New System.Windows.Forms.DomainUpDown()
        Me.Label_PlaySpeed = New System.Windows.Forms.Label()
        Me.Cmd_SkipTime = New System.Windows.Forms.Button()
        Me.Cmd_PlayForwarding = New System.Windows.Forms.Button()
        Me.Label_Time = New System.Windows.Forms.Label()
        Me.Cmd_EndPosition = New System.Windows.Forms.Button()
        Me.Cmd_StartPosition = New System.Windows.Forms.Button()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.TrackBar_SoundPosition = New System.Windows.Forms.TrackBar()
        Me.Label_ResidualQuantity = New System.Windows.Forms.Label()
        Me.Label_Position = New System.Windows.Forms.Label()
        Me.TextBox_EndPosition = New System.Windows.Forms.TextBox()
        Me.TextBox_StartPosition = New System.Windows.Forms.TextBox()
        Me.ComboBox_SkipSec = New System.Windows.Forms.ComboBox()
        Me.ComboBox_RepeatTime = New System.Windows.Forms.ComboBox()
        Me.Label_EndTime = New System.Windows.Forms.Label()
        Me.Label_StartTime = New System.Windows.Forms.Label()
        Me.Cmd_PlayTime = New System.Windows.Forms.Button()
        Me.Label_RewindSec = New System.Windows.Forms.Label()
        Me.Label_RepeatTime = New System.Windows.Forms.Label()
        Me.Cmd_PlayRewind = New System.Windows.Forms.Button()
        Me.Cmd_Stop = New System.Windows.Forms.Button()
        Me.Cmd_Resume = New System.Windows.Forms.Button()
        Me.Cmd_Pause = New System.Windows.Forms.Button()
        Me.Cmd_Play = New System.Windows.Forms.Button()
        Me.Cmd_SoundFileName = New System.Windows.Forms.Button()
        Me.TextBox_SoundFileName = New System.Windows.Forms.TextBox()
        Me.Label_SoundFileName = New System.Windows.Forms.Label()
        Me.MyTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox_Note = New System.Windows.Forms.TextBox()
        Me.GroupBox_MP3.SuspendLayout()
        CType(Me.TrackBar_SoundPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_TextFile, Me.MenuItem_License, Me.MenuItem_Quit})
        '
        'MenuItem_TextFile
        '
        Me.MenuItem_TextFile.Index = 0
        Me.MenuItem_TextFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_OpenTextFile, Me.MenuItem_SaveTextFile, Me.MenuItem_SaveAsTextFile})
        Me.MenuItem_TextFile.Text = "テキストファイル"
        '
        'MenuItem_OpenTextFile
        '
        Me.MenuItem_OpenTextFile.Index = 0
        Me.MenuItem_OpenTextFile.Text = "開く"
        '
        'MenuItem_SaveTextFile
        '
        Me.MenuItem_SaveTextFile.Index = 1
        Me.MenuItem_SaveTextFile.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftS
        Me.MenuItem_SaveTextFile.Text = "上書き保存"
        '
        'MenuItem_SaveAsTextFile
        '
        Me.MenuItem_SaveAsTextFile.Index = 2
        Me.MenuItem_SaveAsTextFile.Text = "名前を付けて保存"
        '
        'MenuItem_License
        '
        Me.MenuItem_License.Index = 1
        Me.MenuItem_License.Text = "ライセンス登録"
        '
        'MenuItem_Quit
        '
        Me.MenuItem_Quit.Index = 2
        Me.MenuItem_Quit.Text = "終了"
        '
        'GroupBox_MP3
        '
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_InsertElapsedTime)
        Me.GroupBox_MP3.Controls.Add(Me.Label_Sound)
        Me.GroupBox_MP3.Controls.Add(Me.HScrollBar_SoundValue)
        Me.GroupBox_MP3.Controls.Add(Me.Label_SoundValue)
        Me.GroupBox_MP3.Controls.Add(Me.DomainUpDown_PlaySpeed)
        Me.GroupBox_MP3.Controls.Add(Me.Label_PlaySpeed)
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_SkipTime)
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_PlayForwarding)
        Me.GroupBox_MP3.Controls.Add(Me.Label_Time)
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_EndPosition)
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_StartPosition)
        Me.GroupBox_MP3.Controls.Add(Me.Label_Status)
        Me.GroupBox_MP3.Controls.Add(Me.TrackBar_SoundPosition)
        Me.GroupBox_MP3.Controls.Add(Me.Label_ResidualQuantity)
        Me.GroupBox_MP3.Controls.Add(Me.Label_Position)
        Me.GroupBox_MP3.Controls.Add(Me.TextBox_EndPosition)
        Me.GroupBox_MP3.Controls.Add(Me.TextBox_StartPosition)
        Me.GroupBox_MP3.Controls.Add(Me.ComboBox_SkipSec)
        Me.GroupBox_MP3.Controls.Add(Me.ComboBox_RepeatTime)
        Me.GroupBox_MP3.Controls.Add(Me.Label_EndTime)
        Me.GroupBox_MP3.Controls.Add(Me.Label_StartTime)
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_PlayTime)
        Me.GroupBox_MP3.Controls.Add(Me.Label_RewindSec)
        Me.GroupBox_MP3.Controls.Add(Me.Label_RepeatTime)
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_PlayRewind)
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_Stop)
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_Resume)
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_Pause)
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_Play)
        Me.GroupBox_MP3.Controls.Add(Me.Cmd_SoundFileName)
        Me.GroupBox_MP3.Controls.Add(Me.TextBox_SoundFileName)
        Me.GroupBox_MP3.Controls.Add(Me.Label_SoundFileName)
        Me.GroupBox_MP3.Location = New System.Drawing.Point(12, -2)
        Me.GroupBox_MP3.Name = "GroupBox_MP3"
        Me.GroupBox_MP3.Size = New System.Drawing.Size(1010, 160)
        Me.GroupBox_MP3.TabIndex = 0
        Me.GroupBox_MP3.TabStop = False
        '
        'Cmd_InsertElapsedTime
        '
        Me.Cmd_InsertElapsedTime.Location = New System.Drawing.Point(26, 130)
        Me.Cmd_InsertElapsedTime.Name = "Cmd_InsertElapsedTime"
        Me.Cmd_InsertElapsedTime.Size = New System.Drawing.Size(138, 23)
        Me.Cmd_InsertElapsedTime.TabIndex = 16
        Me.Cmd_InsertElapsedTime.Text = "経過時間挿入"
        Me.Cmd_InsertElapsedTime.UseVisualStyleBackColor = True
        '
        'Label_Sound
        '
        Me.Label_Sound.ForeColor = System.Drawing.Color.Navy
        Me.Label_Sound.Location = New System.Drawing.Point(825, 136)
        Me.Label_Sound.Name = "Label_Sound"
        Me.Label_Sound.Size = New System.Drawing.Size(36, 15)
        Me.Label_Sound.TabIndex = 0
        Me.Label_Sound.Text = "音量"
        '
        'HScrollBar_SoundValue
        '
        Me.HScrollBar_SoundValue.LargeChange = 1
        Me.HScrollBar_SoundValue.Location = New System.Drawing.Point(885, 133)
        Me.HScrollBar_SoundValue.Maximum = 10
        Me.HScrollBar_SoundValue.Name = "HScrollBar_SoundValue"
        Me.HScrollBar_SoundValue.Size = New System.Drawing.Size(100, 18)
        Me.HScrollBar_SoundValue.TabIndex = 18
        Me.HScrollBar_SoundValue.TabStop = True
        '
        'Label_SoundValue
        '
        Me.Label_SoundValue.AutoSize = True
        Me.Label_SoundValue.Location = New System.Drawing.Point(867, 136)
        Me.Label_SoundValue.Name = "Label_SoundValue"
        Me.Label_SoundValue.Size = New System.Drawing.Size(11, 12)
        Me.Label_SoundValue.TabIndex = 0
        Me.Label_SoundValue.Text = "0"
        Me.Label_SoundValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DomainUpDown_PlaySpeed
        '
        Me.DomainUpDown_PlaySpeed.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DomainUpDown_PlaySpeed.Items.Add("×1.7")
        Me.DomainUpDown_PlaySpeed.Items.Add("×1.6")
        Me.DomainUpDown_PlaySpeed.Items.Add("×1.5")
        Me.DomainUpDown_PlaySpeed.Items.Add("×1.4")
        Me.DomainUpDown_PlaySpeed.Items.Add("×1.3")
        Me.DomainUpDown_PlaySpeed.Items.Add("×1.2")
        Me.DomainUpDown_PlaySpeed.Items.Add("×1.1")
        Me.DomainUpDown_PlaySpeed.Items.Add("×1")
        Me.DomainUpDown_PlaySpeed.Items.Add("×0.9")
        Me.DomainUpDown_PlaySpeed.Items.Add("×0.8")
        Me.DomainUpDown_PlaySpeed.Items.Add("×0.7")
        Me.DomainUpDown_PlaySpeed.Items.Add("×0.6")
        Me.DomainUpDown_PlaySpeed.Items.Add("×0.5")
        Me.DomainUpDown_PlaySpeed.Location = New System.Drawing.Point(510, 128)
        Me.DomainUpDown_PlaySpeed.Name = "DomainUpDown_PlaySpeed"
        Me.DomainUpDown_PlaySpeed.ReadOnly = True
        Me.DomainUpDown_PlaySpeed.Size = New System.Drawing.Size(65, 26)
        Me.DomainUpDown_PlaySpeed.TabIndex = 17
        '
        'Label_PlaySpeed
        '
        Me.Label_PlaySpeed.ForeColor = System.Drawing.Color.Navy
        Me.Label_PlaySpeed.Location = New System.Drawing.Point(453, 136)
        Me.Label_PlaySpeed.Name = "Label_PlaySpeed"
        Me.Label_PlaySpeed.Size = New System.Drawing.Size(60, 13)
        Me.Label_PlaySpeed.TabIndex = 0
        Me.Label_PlaySpeed.Text = "再生速度"
        '
        'Cmd_SkipTime
        '
        Me.Cmd_SkipTime.ForeColor = System.Drawing.Color.Green
        Me.Cmd_SkipTime.Location = New System.Drawing.Point(535, 49)
        Me.Cmd_SkipTime.Name = "Cmd_SkipTime"
        Me.Cmd_SkipTime.Size = New System.Drawing.Size(40, 30)
        Me.Cmd_SkipTime.TabIndex = 11
        Me.Cmd_SkipTime.Text = "＋"
        Me.Cmd_SkipTime.UseVisualStyleBackColor = True
        '
        'Cmd_PlayForwarding
        '
        Me.Cmd_PlayForwarding.ForeColor = System.Drawing.Color.Navy
        Me.Cmd_PlayForwarding.Location = New System.Drawing.Point(851, 48)
        Me.Cmd_PlayForwarding.Name = "Cmd_PlayForwarding"
        Me.Cmd_PlayForwarding.Size = New System.Drawing.Size(64, 30)
        Me.Cmd_PlayForwarding.TabIndex = 14
        Me.Cmd_PlayForwarding.Text = "早送り"
        Me.Cmd_PlayForwarding.UseVisualStyleBackColor = True
        '
        'Label_Time
        '
        Me.Label_Time.ForeColor = System.Drawing.Color.Navy
        Me.Label_Time.Location = New System.Drawing.Point(24, 84)
        Me.Label_Time.Name = "Label_Time"
        Me.Label_Time.Size = New System.Drawing.Size(55, 14)
        Me.Label_Time.TabIndex = 0
        Me.Label_Time.Text = "0"
        '
        'Cmd_EndPosition
        '
        Me.Cmd_EndPosition.Location = New System.Drawing.Point(94, 53)
        Me.Cmd_EndPosition.Name = "Cmd_EndPosition"
        Me.Cmd_EndPosition.Size = New System.Drawing.Size(70, 23)
        Me.Cmd_EndPosition.TabIndex = 7
        Me.Cmd_EndPosition.Text = "終了位置"
        Me.Cmd_EndPosition.UseVisualStyleBackColor = True
        '
        'Cmd_StartPosition
        '
        Me.Cmd_StartPosition.Location = New System.Drawing.Point(22, 53)
        Me.Cmd_StartPosition.Name = "Cmd_StartPosition"
        Me.Cmd_StartPosition.Size = New System.Drawing.Size(70, 23)
        Me.Cmd_StartPosition.TabIndex = 6
        Me.Cmd_StartPosition.Text = "開始位置"
        Me.Cmd_StartPosition.UseVisualStyleBackColor = True
        '
        'Label_Status
        '
        Me.Label_Status.ForeColor = System.Drawing.Color.Navy
        Me.Label_Status.Location = New System.Drawing.Point(422, 84)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(127, 14)
        Me.Label_Status.TabIndex = 0
        Me.Label_Status.Text = "停止"
        Me.Label_Status.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TrackBar_SoundPosition
        '
        Me.TrackBar_SoundPosition.Location = New System.Drawing.Point(15, 100)
        Me.TrackBar_SoundPosition.Name = "TrackBar_SoundPosition"
        Me.TrackBar_SoundPosition.Size = New System.Drawing.Size(976, 45)
        Me.TrackBar_SoundPosition.TabIndex = 0
        Me.TrackBar_SoundPosition.TabStop = False
        Me.TrackBar_SoundPosition.TickFrequency = 100
        '
        'Label_ResidualQuantity
        '
        Me.Label_ResidualQuantity.ForeColor = System.Drawing.Color.Navy
        Me.Label_ResidualQuantity.Location = New System.Drawing.Point(879, 84)
        Me.Label_ResidualQuantity.Name = "Label_ResidualQuantity"
        Me.Label_ResidualQuantity.Size = New System.Drawing.Size(100, 14)
        Me.Label_ResidualQuantity.TabIndex = 0
        Me.Label_ResidualQuantity.Text = "0"
        Me.Label_ResidualQuantity.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Position
        '
        Me.Label_Position.ForeColor = System.Drawing.Color.Navy
        Me.Label_Position.Location = New System.Drawing.Point(84, 84)
        Me.Label_Position.Name = "Label_Position"
        Me.Label_Position.Size = New System.Drawing.Size(50, 14)
        Me.Label_Position.TabIndex = 107
        Me.Label_Position.Text = "0"
        '
        'TextBox_EndPosition
        '
        Me.TextBox_EndPosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_EndPosition.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox_EndPosition.Location = New System.Drawing.Point(491, 55)
        Me.TextBox_EndPosition.Name = "TextBox_EndPosition"
        Me.TextBox_EndPosition.Size = New System.Drawing.Size(38, 19)
        Me.TextBox_EndPosition.TabIndex = 10
        Me.TextBox_EndPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_StartPosition
        '
        Me.TextBox_StartPosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_StartPosition.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox_StartPosition.Location = New System.Drawing.Point(372, 55)
        Me.TextBox_StartPosition.Name = "TextBox_StartPosition"
        Me.TextBox_StartPosition.Size = New System.Drawing.Size(38, 19)
        Me.TextBox_StartPosition.TabIndex = 9
        Me.TextBox_StartPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboBox_SkipSec
        '
        Me.ComboBox_SkipSec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SkipSec.FormattingEnabled = True
        Me.ComboBox_SkipSec.ItemHeight = 12
        Me.ComboBox_SkipSec.Items.AddRange(New Object() {"5", "10", "15", "20", "25", "30", "60", "120", "180", "240", "300"})
        Me.ComboBox_SkipSec.Location = New System.Drawing.Point(921, 55)
        Me.ComboBox_SkipSec.Name = "ComboBox_SkipSec"
        Me.ComboBox_SkipSec.Size = New System.Drawing.Size(47, 20)
        Me.ComboBox_SkipSec.TabIndex = 13
        '
        'ComboBox_RepeatTime
        '
        Me.ComboBox_RepeatTime.DisplayMember = "1"
        Me.ComboBox_RepeatTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_RepeatTime.FormattingEnabled = True
        Me.ComboBox_RepeatTime.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "20", "30"})
        Me.ComboBox_RepeatTime.Location = New System.Drawing.Point(229, 54)
        Me.ComboBox_RepeatTime.Name = "ComboBox_RepeatTime"
        Me.ComboBox_RepeatTime.Size = New System.Drawing.Size(54, 20)
        Me.ComboBox_RepeatTime.TabIndex = 8
        '
        'Label_EndTime
        '
        Me.Label_EndTime.ForeColor = System.Drawing.Color.Navy
        Me.Label_EndTime.Location = New System.Drawing.Point(418, 59)
        Me.Label_EndTime.Name = "Label_EndTime"
        Me.Label_EndTime.Size = New System.Drawing.Size(76, 15)
        Me.Label_EndTime.TabIndex = 0
        Me.Label_EndTime.Text = "終了時間(秒)"
        '
        'Label_StartTime
        '
        Me.Label_StartTime.ForeColor = System.Drawing.Color.Navy
        Me.Label_StartTime.Location = New System.Drawing.Point(299, 59)
        Me.Label_StartTime.Name = "Label_StartTime"
        Me.Label_StartTime.Size = New System.Drawing.Size(76, 15)
        Me.Label_StartTime.TabIndex = 0
        Me.Label_StartTime.Text = "開始時間(秒)"
        '
        'Cmd_PlayTime
        '
        Me.Cmd_PlayTime.ForeColor = System.Drawing.Color.Green
        Me.Cmd_PlayTime.Location = New System.Drawing.Point(579, 49)
        Me.Cmd_PlayTime.Name = "Cmd_PlayTime"
        Me.Cmd_PlayTime.Size = New System.Drawing.Size(160, 30)
        Me.Cmd_PlayTime.TabIndex = 12
        Me.Cmd_PlayTime.Text = "時間指定再生(Ctrl+F)"
        Me.Cmd_PlayTime.UseVisualStyleBackColor = True
        '
        'Label_RewindSec
        '
        Me.Label_RewindSec.ForeColor = System.Drawing.Color.Navy
        Me.Label_RewindSec.Location = New System.Drawing.Point(971, 60)
        Me.Label_RewindSec.Name = "Label_RewindSec"
        Me.Label_RewindSec.Size = New System.Drawing.Size(26, 16)
        Me.Label_RewindSec.TabIndex = 0
        Me.Label_RewindSec.Text = "秒"
        '
        'Label_RepeatTime
        '
        Me.Label_RepeatTime.ForeColor = System.Drawing.Color.Navy
        Me.Label_RepeatTime.Location = New System.Drawing.Point(174, 59)
        Me.Label_RepeatTime.Name = "Label_RepeatTime"
        Me.Label_RepeatTime.Size = New System.Drawing.Size(54, 11)
        Me.Label_RepeatTime.TabIndex = 0
        Me.Label_RepeatTime.Text = "再生回数"
        '
        'Cmd_PlayRewind
        '
        Me.Cmd_PlayRewind.ForeColor = System.Drawing.Color.Maroon
        Me.Cmd_PlayRewind.Location = New System.Drawing.Point(743, 48)
        Me.Cmd_PlayRewind.Name = "Cmd_PlayRewind"
        Me.Cmd_PlayRewind.Size = New System.Drawing.Size(105, 30)
        Me.Cmd_PlayRewind.TabIndex = 13
        Me.Cmd_PlayRewind.Text = "巻き戻し(Ctrl+W)"
        Me.Cmd_PlayRewind.UseVisualStyleBackColor = True
        '
        'Cmd_Stop
        '
        Me.Cmd_Stop.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Cmd_Stop.Location = New System.Drawing.Point(639, 16)
        Me.Cmd_Stop.Name = "Cmd_Stop"
        Me.Cmd_Stop.Size = New System.Drawing.Size(100, 30)
        Me.Cmd_Stop.TabIndex = 3
        Me.Cmd_Stop.Text = "停止"
        Me.Cmd_Stop.UseVisualStyleBackColor = True
        '
        'Cmd_Resume
        '
        Me.Cmd_Resume.ForeColor = System.Drawing.Color.Green
        Me.Cmd_Resume.Location = New System.Drawing.Point(867, 16)
        Me.Cmd_Resume.Name = "Cmd_Resume"
        Me.Cmd_Resume.Size = New System.Drawing.Size(120, 30)
        Me.Cmd_Resume.TabIndex = 5
        Me.Cmd_Resume.Text = "続行(Ctrl+D)"
        Me.Cmd_Resume.UseVisualStyleBackColor = True
        '
        'Cmd_Pause
        '
        Me.Cmd_Pause.ForeColor = System.Drawing.Color.Purple
        Me.Cmd_Pause.Location = New System.Drawing.Point(743, 16)
        Me.Cmd_Pause.Name = "Cmd_Pause"
        Me.Cmd_Pause.Size = New System.Drawing.Size(120, 30)
        Me.Cmd_Pause.TabIndex = 4
        Me.Cmd_Pause.Text = "一時停止(Ctrl+S)"
        Me.Cmd_Pause.UseVisualStyleBackColor = True
        '
        'Cmd_Play
        '
        Me.Cmd_Play.ForeColor = System.Drawing.Color.Navy
        Me.Cmd_Play.Location = New System.Drawing.Point(535, 16)
        Me.Cmd_Play.Name = "Cmd_Play"
        Me.Cmd_Play.Size = New System.Drawing.Size(100, 30)
        Me.Cmd_Play.TabIndex = 2
        Me.Cmd_Play.Text = "再生"
        Me.Cmd_Play.UseVisualStyleBackColor = True
        '
        'Cmd_SoundFileName
        '
        Me.Cmd_SoundFileName.Location = New System.Drawing.Point(470, 20)
        Me.Cmd_SoundFileName.Name = "Cmd_SoundFileName"
        Me.Cmd_SoundFileName.Size = New System.Drawing.Size(49, 23)
        Me.Cmd_SoundFileName.TabIndex = 0
        Me.Cmd_SoundFileName.Text = "参照"
        Me.Cmd_SoundFileName.UseVisualStyleBackColor = True
        '
        'TextBox_SoundFileName
        '
        Me.TextBox_SoundFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_SoundFileName.Location = New System.Drawing.Point(94, 22)
        Me.TextBox_SoundFileName.Name = "TextBox_SoundFileName"
        Me.TextBox_SoundFileName.Size = New System.Drawing.Size(370, 19)
        Me.TextBox_SoundFileName.TabIndex = 1
        '
        'Label_SoundFileName
        '
        Me.Label_SoundFileName.ForeColor = System.Drawing.Color.Navy
        Me.Label_SoundFileName.Location = New System.Drawing.Point(19, 26)
        Me.Label_SoundFileName.Name = "Label_SoundFileName"
        Me.Label_SoundFileName.Size = New System.Drawing.Size(74, 11)
        Me.Label_SoundFileName.TabIndex = 0
        Me.Label_SoundFileName.Text = "MP3ファイル名"
        '
        'TextBox_Note
        '
        Me.TextBox_Note.AcceptsTab = True
        Me.TextBox_Note.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Note.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Note.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Note.Location = New System.Drawing.Point(12, 164)
        Me.TextBox_Note.Multiline = True
        Me.TextBox_Note.Name = "TextBox_Note"
        Me.TextBox_Note.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Note.Size = New System.Drawing.Size(1010, 469)
        Me.TextBox_Note.TabIndex = 1
        Me.TextBox_Note.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 640)
        Me.Controls.Add(Me.TextBox_Note)
        Me.Controls.Add(Me.GroupBox_MP3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(1050, 175)
        Me.Name = "Form1"
        Me.Text = "テープ起こしアシストツールVer2"
        Me.GroupBox_MP3.ResumeLayout(False)
        Me.GroupBox_MP3.PerformLayout()
        CType(Me.TrackBar_SoundPosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cmd_Play As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem_TextFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Quit As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox_MP3 As System.Windows.Forms.GroupBox
    Friend WithEvents Cmd_SoundFileName As System.Windows.Forms.Button
    Friend WithEvents TextBox_SoundFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label_SoundFileName As System.Windows.Forms.Label
    Friend WithEvents MyTimer As System.Windows.Forms.Timer
    Friend WithEvents MenuItem_OpenTextFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_SaveAsTextFile As System.Windows.Forms.MenuItem
    Friend WithEvents Cmd_PlayRewind As System.Windows.Forms.Button
    Friend WithEvents Cmd_Stop As System.Windows.Forms.Button
    Friend WithEvents Cmd_Resume As System.Windows.Forms.Button
    Friend WithEvents Cmd_Pause As System.Windows.Forms.Button
    Friend WithEvents ComboBox_RepeatTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label_RepeatTime As System.Windows.Forms.Label
    Friend WithEvents Label_RewindSec As System.Windows.Forms.Label
    Friend WithEvents ComboBox_SkipSec As System.Windows.Forms.ComboBox
    Friend WithEvents Label_EndTime As System.Windows.Forms.Label
    Friend WithEvents Label_StartTime As System.Windows.Forms.Label
    Friend WithEvents Cmd_PlayTime As System.Windows.Forms.Button
    Friend WithEvents TextBox_Note As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_EndPosition As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_StartPosition As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem_SaveTextFile As System.Windows.Forms.MenuItem
    Friend WithEvents Label_Position As System.Windows.Forms.Label
    Friend WithEvents Label_ResidualQuantity As System.Windows.Forms.Label
    Friend WithEvents TrackBar_SoundPosition As System.Windows.Forms.TrackBar
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    Friend WithEvents Cmd_EndPosition As System.Windows.Forms.Button
    Friend WithEvents Cmd_StartPosition As System.Windows.Forms.Button
    Friend WithEvents Label_Time As System.Windows.Forms.Label
    Friend WithEvents Cmd_PlayForwarding As System.Windows.Forms.Button
    Friend WithEvents Cmd_InsertElapsedTime As System.Windows.Forms.Button
    Friend WithEvents Cmd_SkipTime As System.Windows.Forms.Button
    Friend WithEvents DomainUpDown_PlaySpeed As System.Windows.Forms.DomainUpDown
    Friend WithEvents Label_PlaySpeed As System.Windows.Forms.Label
    Friend WithEvents Label_Sound As System.Windows.Forms.Label
    Friend WithEvents HScrollBar_SoundValue As System.Windows.Forms.HScrollBar
    Friend WithEvents Label_SoundValue As System.Windows.Forms.Label
    Friend WithEvents MenuItem_License As System.Windows.Forms.MenuItem

End Class
