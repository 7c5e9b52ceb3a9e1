' Drives a transcription helper window: an MP3 plays through the Windows MCI string interface
' while the user types notes into a text box, which can be opened and saved as UTF-8 text. Every
' MCI call names the device by the quoted file path, so the open in PlaySound must come before
' pause, resume, seek, status and close, while GetLength opens and closes the file on its own. A
' timer polls position and mode, refreshes the labels and trackbar, and runs segment playback: the
' span from Position1 to Position2 is replayed RepeatTime times and then paused. Ctrl shortcuts
' press the buttons, and the control values round-trip through an XML settings file in the user's
' AppData folder on load and close.
Imports System.Drawing.Color
Imports System.Text
Imports System.IO


Public Class Form1

    '=====変数の定義
    Public UserFd As String = Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\PELMEZO\テープ起こしアシストツール"
    ''' <summary>
    ''' Path of the notes file; empty until Open or Save As sets it, and Save overwrites only when
    ''' it names an existing file.
    ''' </summary>
    Dim TextFileName As String = ""
    Dim SoundFileName As String = ""
    ''' <summary>
    ''' Length of the loaded MP3 in seconds; 0 means no length has been read yet, which Cmd_PlayTime
    ''' uses as its cue to measure the file on demand.
    ''' </summary>
    Dim SoundLen As Double = 0
    Dim Position As Double = 0
    ''' <summary>
    ''' Start and end, in seconds, of the segment that the timer loops over or stops at while
    ''' PlayTimeFlag is set.
    ''' </summary>
    Dim Position1 As Double = 0
    Dim Position2 As Double = 0
    ''' <summary>
    ''' Countdown of segment passes: the timer loops while it is above 1 and takes one off per loop,
    ''' so 3 gives three passes over the segment.
    ''' </summary>
    Dim RepeatTime As Integer = 1
    ''' <summary>
    ''' Set by Cmd_PlayTime and cleared by the timer once the last pass runs past Position2 and is
    ''' paused.
    ''' </summary>
    Dim PlayTimeFlag As Boolean = False
    ''' <summary>
    ''' MCI speed value where 1000 is normal; a "×1.5" setting becomes 1500.
    ''' </summary>
    Dim PlaySpeed As Double = 1000

    ' 関数の宣言
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer
    ''' <summary>
    ''' Single-argument MCI call, used only for the speed commands in PlaySound.
    ''' </summary>
    Private Declare Function mciExecute Lib "winmm.dll" (ByVal lpstrCommand As String) As Integer

    ''' <summary>
    ''' Loads the chosen file as UTF-8 into the note box and remembers its path, so a later Save
    ''' overwrites that same file.
    ''' </summary>
    Private Sub MenuItem_OpenTextFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_OpenTextFile.Click
        Try
            Dim fd As New OpenFileDialog()
            fd.FileName = ""
            fd.InitialDirectory = ""
            fd.Filter = "テキストファイル(*.txt)|*.txt"
            fd.Title = "開くファイルを選択してください"
            fd.RestoreDirectory = True
            fd.CheckFileExists = True
            fd.CheckPathExists = True

            If fd.ShowDialog() = DialogResult.OK Then
                TextFileName = fd.FileName
                Dim sr As New StreamReader(TextFileName, Encoding.UTF8)
                Dim textAll As String = sr.ReadToEnd()
                sr.Close()
                sr = Nothing
                Me.TextBox_Note.Text = textAll

            End If
        Catch exp As Exception
            MessageBox.Show(exp.Message.ToString)
        End Try

    End Sub

    Private Sub MenuItem_SaveTextFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_SaveTextFile.Click
        Try

            ' A never-set path (empty string) or a deleted file fails this test, so Save never
            ' creates a file; only Save As can pick a new one.
            If IO.File.Exists(TextFileName) Then
                Dim textAll As String = Me.TextBox_Note.Text
                Dim sw As New StreamWriter(TextFileName, False, Encoding.UTF8)
                sw.Write(textAll)
                sw.Close()
                sw = Nothing
            Else
                MessageBox.Show("テキストファイルが指定されていないため、上書き保存出来ません。")
            End If
        Catch exp As Exception
            MessageBox.Show(exp.Message.ToString)
        End Try
    End Sub
    Private Sub MenuItem_SaveAsTextFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_SaveAsTextFile.Click
        Try
            Dim fd As New SaveFileDialog()
            fd.FileName = ""
            fd.InitialDirectory = ""
            fd.Filter = "テキストファイル(*.txt)|*.txt"
            fd.Title = "保存先のファイルを選択してください"
            fd.RestoreDirectory = True
            ' With the overwrite prompt off, choosing an existing file replaces its contents
            ' without asking; the False argument to the writer truncates rather than appends.
            fd.OverwritePrompt = False
            fd.CheckPathExists = False

            If fd.ShowDialog() = DialogResult.OK Then
                TextFileName = fd.FileName
                Dim textAll As String = Me.TextBox_Note.Text
                Dim sw As New StreamWriter(TextFileName, False, Encoding.UTF8)
                sw.Write(textAll)
                sw.Close()
                sw = Nothing

            End If
        Catch exp As Exception
            MessageBox.Show(exp.Message.ToString)
        End Try
    End Sub

    Private Sub MenuItem_Quit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Quit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Catches Ctrl chords before the focused control sees them, so the note box never handles
    ''' Ctrl+A, F, G, S, D, W, E or Z itself; returning True marks the key consumed, and any other
    ''' key falls through to the base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = (Keys.Control Or Keys.A) Then
            Me.TextBox_Note.SelectAll()
            Return True
        ElseIf keyData = (Keys.Control Or Keys.F) Then
            Me.Cmd_PlayTime.PerformClick()
            Return True
        ElseIf keyData = (Keys.Control Or Keys.G) Then
            Me.Cmd_SkipTime.PerformClick()
            Return True
        ElseIf keyData = (Keys.Control Or Keys.S) Then
            Me.Cmd_Pause.PerformClick()
            Return True
        ElseIf keyData = (Keys.Control Or Keys.D) Then
            Me.Cmd_Resume.PerformClick()
            Return True
        ElseIf keyData = (Keys.Control Or Keys.W) Then
            Me.Cmd_PlayRewind.PerformClick()
            Return True
        ElseIf keyData = (Keys.Control Or Keys.E) Then
            Me.Cmd_PlayForwarding.PerformClick()
            Return True
        ElseIf keyData = (Keys.Control Or Keys.Z) Then
            Me.Cmd_StartPosition.PerformClick()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Starts playback from the beginning; speed and volume are locked because PlaySound applies
    ''' them only when it opens the device, and the timer starts so status and segment tracking
    ''' begin.
    ''' </summary>
    Private Sub Cmd_Play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Play.Click
        If File.Exists(Me.TextBox_SoundFileName.Text) = False Then
            MessageBox.Show("指定のMP3ファイルは存在しません。再生を中止します。")
            Exit Sub
        End If
        ' 再生速度の無効化
        Me.DomainUpDown_PlaySpeed.Enabled = False
        'ボリュームの無効化
        Me.HScrollBar_SoundValue.Enabled = False
        '繰り返し回数値の取得
        RepeatTime = 1
        If Me.ComboBox_RepeatTime.Text <> "" Then
            RepeatTime = ComboBox_RepeatTime.Text
        End If
        ' MP3を再生
        SoundFileName = Me.TextBox_SoundFileName.Text
        SoundLen = GetLength(SoundFileName)
        '再生位置の初期化
        Me.TrackBar_SoundPosition.Minimum = 0
        ' The string is implicitly converted to the Integer Maximum, so a length of 125.4 seconds
        ' gives a trackbar range of 0 to 125.
        Me.TrackBar_SoundPosition.Maximum = SoundLen.ToString("0.0")
        PlaySound(SoundFileName)
        MyTimer.Enabled = True
    End Sub

    '巻き戻し再生
    Private Sub Cmd_PlayRewind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_PlayRewind.Click
        ' Label_Status is refreshed only by the timer, so this check reflects the mode seen at the
        ' last tick.
        If Me.Label_Status.Text <> "再生中" Then
            MessageBox.Show("再生中にしてから実行してください。")
            Exit Sub
        End If
        If Me.ComboBox_SkipSec.Text = "" Then
            MessageBox.Show("巻き戻し時間を指定してください。")
            Exit Sub
        End If
        Dim skipSec As Integer = Me.ComboBox_SkipSec.Text
        Position = GetPosition(SoundFileName)
        ' With a 30 second skip: at 20 seconds the device is closed and reopened, restarting at 0;
        ' at 50 seconds it seeks to 20.
        If Position < skipSec Then
            StopSound(SoundFileName)
            PlaySound(SoundFileName)
        Else
            SetPosition(SoundFileName, Position - skipSec)
        End If
    End Sub

    '早送り再生
    Private Sub Cmd_PlayForwarding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_PlayForwarding.Click
        If Me.Label_Status.Text <> "再生中" Then
            MessageBox.Show("再生中にしてから実行してください。")
            Exit Sub
        End If

        If Me.ComboBox_SkipSec.Text = "" Then
            MessageBox.Show("早送り時間を指定してください。")
            Exit Sub
        End If

        Dim skipSec As Integer = Me.ComboBox_SkipSec.Text
        Position = GetPosition(SoundFileName)
        ' With SoundLen 125 and a 30 second skip: at 100 seconds playback restarts from 0; at 80
        ' it seeks to 110.
        If Position + skipSec > SoundLen Then
            StopSound(SoundFileName)
            PlaySound(SoundFileName)
        Else
            SetPosition(SoundFileName, Position + skipSec)
        End If


    End Sub

    ' 時間指定再生
    Private Sub Cmd_PlayTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_PlayTime.Click


        ' Segment playback: validates both bounds, measures the file if needed, clamps the end,
        ' then seeks to the start with PlayTimeFlag set so the timer loops or stops at the end.
        RepeatTime = 1
        '繰り返し回数のセット
        If Me.ComboBox_RepeatTime.Text <> "" Then
            RepeatTime = ComboBox_RepeatTime.Text
        End If

        '開始時間の取得
        If Not IsNumeric(Me.TextBox_StartPosition.Text) Then
            MessageBox.Show("開始時間を秒数で入力してください。")
            Exit Sub
        End If

        '終了時間の取得
        If Not IsNumeric(Me.TextBox_EndPosition.Text) Then
            MessageBox.Show("終了時間を秒数で入力してください。")
            Exit Sub
        End If

        Position1 = Me.TextBox_StartPosition.Text
        Position2 = Me.TextBox_EndPosition.Text

        '再生するファイルの状態取得
        If SoundLen = 0 Then
            ' Only reached while no length is known; the file is checked and measured without
            ' being opened for play.
            If IO.File.Exists(Me.TextBox_SoundFileName.Text) = False Then
                MessageBox.Show("指定のMP3ファイルは存在しません。再生を中止します。")
                Exit Sub
            End If
            SoundFileName = Me.TextBox_SoundFileName.Text
            SoundLen = GetLength(SoundFileName)
        End If

        '入力された時間とファイルの時間を比較する
        If Position2 >= SoundLen Then
            ' The end is clamped one second short of the whole-second length: with SoundLen 125.4
            ' and an end of 200, Position2 becomes 124 and the box shows it.
            Position2 = CInt(SoundLen) - 1
            Me.TextBox_EndPosition.Text = Position2
        End If
        If Position1 >= Position2 Then
            MessageBox.Show("終了時間には、開始時間より大きな秒数を入力してください。")
            Exit Sub
        End If

        '引数エラーではない場合
        PlayTimeFlag = True
        ' Play opens the device first, since the seek and play in SetPosition need it open.
        If Me.Label_Status.Text <> "再生中" Then
            Cmd_Play.PerformClick()
        End If

        ' SetPosition seeks and then plays, so this also restarts playback if it was paused.
        SetPosition(SoundFileName, Position1)

    End Sub

    '時間スキップ再生
    Private Sub Cmd_SkipTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_SkipTime.Click
        ' Moves the start and end boxes on to the next window of the same length, then pauses
        ' playback; Ctrl+F runs Cmd_PlayTime, which plays the new window.
        Dim start As Double
        Dim [end] As Double


        '開始時間の取得
        If Not IsNumeric(Me.TextBox_StartPosition.Text) Then
            MessageBox.Show("開始時間を秒数で入力してください。")
            Exit Sub
        End If

        '終了時間の取得
        If Not IsNumeric(Me.TextBox_EndPosition.Text) Then
            MessageBox.Show("終了時間を秒数で入力してください。")
            Exit Sub
        End If

        Position1 = Me.TextBox_StartPosition.Text
        Position2 = Me.TextBox_EndPosition.Text

        '再生しているかを確認し、再生していない場合は再生ボタンを押す
        If Me.Label_Status.Text <> "再生中" Then
            ' Pressing Play here also sets SoundLen, which the clamp below relies on.
            Cmd_Play.PerformClick()
        End If
        '入力された時間とファイルの時間を比較する
        If Position2 >= SoundLen Then
            Position2 = CInt(SoundLen) - 1
            Me.TextBox_EndPosition.Text = Position2
        End If
        If Position1 >= Position2 Then
            MessageBox.Show("終了時間には、開始時間より大きな秒数を入力してください。")
            Exit Sub
        End If

        start = Position2
        ' The new end is the old end plus the window length: 10 to 20 becomes 20 to 30.
        [end] = Position2 + (Position2 - Position1)

        Me.TextBox_StartPosition.Text = start
        Me.TextBox_EndPosition.Text = [end]

        PauseSound(SoundFileName)
    End Sub

    '一時停止
    Private Sub Cmd_Pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Pause.Click
        PauseSound(SoundFileName)
    End Sub

    '再生
    Private Sub Cmd_Resume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Resume.Click
        ResumeSound(SoundFileName)
    End Sub

    '停止
    Private Sub Cmd_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Stop.Click
        ' 再生速度の有効化
        Me.DomainUpDown_PlaySpeed.Enabled = True
        'ボリュームの有効化
        Me.HScrollBar_SoundValue.Enabled = True

        ' StopSound sends close rather than stop, so Play must reopen the device; after that,
        ' status queries fail and the timer shows the stopped state.
        StopSound(SoundFileName)
    End Sub

    'トラックバーで位置設定
    Private Sub TrackBar_SoundPosition_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar_SoundPosition.Scroll
        ' The trackbar value is whole seconds, passed straight through as the seek target.
        SetPosition(Me.SoundFileName, TrackBar_SoundPosition.Value)
    End Sub

    'ステータス監視
    Private Sub MyTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyTimer.Tick
        ' Runs on every tick even when the device is closed; GetPosition then gives 0.
        Dim sp As Double = GetPosition(SoundFileName)
        Dim status As String
        Me.Label_Position.Text = sp.ToString("0")
        '再生時間
        Dim TSpanTime As TimeSpan = New TimeSpan(0, 0, CInt(sp))
        Me.Label_Time.Text = TSpanTime.ToString
        '残り時間
        Dim TSpanRemaining As TimeSpan = New TimeSpan(0, 0, CInt(SoundLen - sp))
        Me.Label_ResidualQuantity.Text = TSpanRemaining.ToString
        ' Clamped because a TrackBar rejects a Value above its Maximum, and Maximum is the length
        ' rounded to an integer.
        If sp >= Me.TrackBar_SoundPosition.Maximum Then
            Me.TrackBar_SoundPosition.Value = Me.TrackBar_SoundPosition.Maximum
        Else
            Me.TrackBar_SoundPosition.Value = sp
        End If

        status = GetSoundStatus(SoundFileName)
        ' GetSoundStatus returns upper case; any other text, including the empty string from a
        ' closed device, shows as stopped.
        If status = "PLAYING" Then
            Me.Label_Status.Text = "再生中"
            Me.Label_Status.ForeColor = Navy
        ElseIf status = "PAUSED" Then
            Me.Label_Status.Text = "一時停止"
            Me.Label_Status.ForeColor = Purple
        Else
            Me.Label_Status.Text = "停止"
            Me.Label_Status.ForeColor = Color.OrangeRed
        End If

        ' Loop phase: while more passes remain, each overshoot of Position2 seeks back to
        ' Position1 and uses up one pass; a STOPPED mode from a still-open device closes it.
        If RepeatTime > 1 Then
            If status = "STOPPED" Then
                StopSound(SoundFileName)
            ElseIf PlayTimeFlag = True Then
                If sp > Position2 Then
                    SetPosition(SoundFileName, Position1)
                    RepeatTime -= 1
                End If
            End If
        Else
            ' Last pass: overshooting Position2 pauses and ends segment mode, so a RepeatTime of 1
            ' plays the segment once.
            If PlayTimeFlag = True Then
                If sp > Position2 Then
                    PauseSound(SoundFileName)
                    PlayTimeFlag = False
                End If
            End If
        End If

    End Sub

    ' MP3を再生
    Private Sub PlaySound(ByRef FileName As String)
        Dim speedtmp As String
        Dim strCommand, strReturn As String
        Dim SoundVolume As Integer
        ' MP3をオープン
        strCommand = "open """ & FileName & """"
        strReturn = ""
        mciSendString(strCommand, strReturn, 0, 0)

        '再生速度設定
        If Me.DomainUpDown_PlaySpeed.Text <> "×1" Then
            speedtmp = Me.DomainUpDown_PlaySpeed.Text
            speedtmp = speedtmp.Replace("×", "")
            ' Strips the "×" and scales: "×0.8" gives 800.
            PlaySpeed = 1000 * Double.Parse(speedtmp)
            strReturn = "set """ & FileName & """ speed " & PlaySpeed.ToString("0") & " "
            mciExecute(strReturn)
        Else
            strReturn = "set """ & FileName & """ speed 1000 "
            mciExecute(strReturn)
        End If

        'ボリューム設定
        SoundVolume = CInt(Me.Label_SoundValue.Text) * 10
        ' Addresses the device through the SoundFileName field, which each caller here has set to
        ' the same path it passes in.
        strReturn = "setaudio " & """" & SoundFileName & """" & " volume to " & SoundVolume
        strCommand = ""
        mciSendString(strReturn, strCommand, 0, 0)

        ' MP3を再生
        strReturn = "play """ & FileName & """"
        strCommand = ""
        mciSendString(strReturn, strCommand, 0, 0)

    End Sub

    ' MP3を一時停止
    Private Sub PauseSound(ByRef FileName As String)
        Dim strCommand, strReturn As String

        ' Pause and resume keep the device open, so the position is kept between them.
        strCommand = "pause """ & FileName & """"
        strReturn = ""
        mciSendString(strCommand, strReturn, 0, 0)
    End Sub

    ' MP3を再生（一時停止の続き）
    Private Sub ResumeSound(ByRef FileName As String)
        Dim strCommand, strReturn As String

        strCommand = "resume """ & FileName & """"
        strReturn = ""
        mciSendString(strCommand, strReturn, 0, 0)
    End Sub

    ' MP3を停止
    Private Sub StopSound(ByRef FileName As String)
        Dim strCommand, strReturn As String

        ' Close releases the device; Stop, the restart paths in rewind and fast-forward, and the
        ' timer's end-of-file case all discard it this way.
        strCommand = "close """ & FileName & """"
        strReturn = ""
        mciSendString(strCommand, strReturn, 0, 0)
    End Sub

    ' MP3の長さを取得
    Private Function GetLength(ByRef FileName As String) As Double

        Dim strCommand, strReturn As String
        ' A 20-character buffer receives the length text.
        Dim vLon As Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString = New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(20)

        strCommand = "status """ & FileName & """ length"

        ' The file is opened and closed around the query, so this works before PlaySound has
        ' opened the device, as in Cmd_Play.
        strReturn = "open """ & FileName & """"
        mciSendString(strReturn, "", 0, 0)

        mciSendString(strCommand, vLon.Value, Len(vLon.Value), 0)

        strReturn = "close """ & FileName & """"
        mciSendString(strReturn, "", 0, 0)

        ' Val reads the leading millisecond digits and stops at the padding: "125400" gives 125.4
        ' seconds.
        GetLength = Val(vLon.Value) / 1000

    End Function

    ''' <summary>
    ''' Reads the current position from the already open device, with the same millisecond parsing
    ''' as GetLength; nothing is opened here.
    ''' </summary>
    Private Function GetPosition(ByRef FileName As String) As Double

        Dim strCommand As String
        Dim vPos As Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString = New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(20)

        strCommand = "status """ & FileName & """ position"

        mciSendString(strCommand, vPos.Value, Len(vPos.Value), 0)

        GetPosition = Val(vPos.Value) / 1000

    End Function

    'MP3の状況を取得(playing/paused/stopped)
    Private Function GetSoundStatus(ByRef FileName As String) As String

        Dim strCommand, strReturn As String

        strReturn = Space(20)
        strCommand = "status """ & FileName & """ mode"
        ' A device that is not open (after Stop) fails the query and leaves the buffer unterminated;
        ' it is then reported as stopped.
        If mciSendString(strCommand, strReturn, Len(strReturn), 0) <> 0 Then strReturn = vbNullChar
        ' Keeps the text before the first null, for example "playing", or an empty string after a
        ' failed query.
        strReturn = Microsoft.VisualBasic.Left(strReturn, InStr(1, strReturn, vbNullChar) - 1)
        GetSoundStatus = UCase(strReturn)

    End Function

    'MP3の位置を設定
    Private Sub SetPosition(ByRef FileName As String, ByRef Position As Double)

        Dim vPos As Integer
        Dim strCommand, strReturn As String

        ' Converts seconds to integer milliseconds: 12.5 becomes 12500. The parameter Position
        ' shadows the form field of the same name.
        vPos = Position * 1000
        strCommand = "seek """ & FileName & """ to " & vPos
        strReturn = ""
        mciSendString(strCommand, strReturn, 0, 0)

        ' Play follows the seek so playback carries on from the new point; a paused device
        ' therefore resumes.
        strReturn = "play """ & FileName & """"
        strCommand = ""
        mciSendString(strReturn, strCommand, 0, 0)

    End Sub

    Private Sub Cmd_StartPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_StartPosition.Click
        ' Copies the whole-second position label, so start and end marks have one-second
        ' resolution.
        Me.TextBox_StartPosition.Text = Me.Label_Position.Text
    End Sub

    Private Sub Cmd_EndPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_EndPosition.Click
        Me.TextBox_EndPosition.Text = Me.Label_Position.Text
    End Sub

    Private Sub Cmd_InsertElapsedTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_InsertElapsedTime.Click
        InsertText(Me.Label_Time.Text)
    End Sub

    ''' <summary>
    ''' Inserts at the caret without replacing any selection, then puts the caret back before the
    ''' inserted text: with "abc", caret 1 and "00:01:05", the box reads "a00:01:05bc".
    ''' </summary>
    Private Sub InsertText(ByVal SetText As String)
        Dim i As Integer
        Dim TextTmp As String
        i = Me.TextBox_Note.SelectionStart
        TextTmp = Me.TextBox_Note.Text
        SetText = TextTmp.Substring(0, i) + SetText + TextTmp.Substring(i)
        ' Setting Text resets the caret, which is why the start index is restored and scrolled
        ' into view.
        Me.TextBox_Note.Text = SetText
        Me.TextBox_Note.SelectionStart = i
        Me.TextBox_Note.ScrollToCaret()
    End Sub

    Private Sub HScrollBar_SoundValue_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar_SoundValue.Scroll

        ' This handler and the ValueChanged one both copy the value to the label that PlaySound
        ' reads, so a new volume applies only on the next Play.
        Me.Label_SoundValue.Text = Me.HScrollBar_SoundValue.Value.ToString

    End Sub

    Private Sub HScrollBar_SoundValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBar_SoundValue.ValueChanged
        Me.Label_SoundValue.Text = Me.HScrollBar_SoundValue.Value.ToString()
    End Sub

    Private Sub MenuItem_License_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_License.Click
        License.Show()
    End Sub

    Private Sub Cmd_SoundFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_SoundFileName.Click
        Try
            Dim fd As New OpenFileDialog()
            fd.FileName = ""
            fd.InitialDirectory = ""
            fd.Filter = "MP3ファイル(*.mp3)|*.mp3"
            fd.Title = "開くファイルを選択してください"
            fd.RestoreDirectory = True
            fd.CheckFileExists = True
            fd.CheckPathExists = True

            If fd.ShowDialog() = DialogResult.OK Then
                ' Only fills the path box; nothing is opened or measured until Play.
                Me.TextBox_SoundFileName.Text = fd.FileName
            End If
        Catch exp As Exception
            MessageBox.Show(exp.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the last session's control values or fills in defaults, then runs the license and
    ''' expiry checks, which can disable Play and timed play.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iniFile, licenseFile As String
        Dim checkclass As GetCheckClass
        Dim xmlCode, slicense As String
        Dim fStream As FileStream
        Dim dLimit, dToday As DateTime
        Dim objSerialiser As System.Xml.Serialization.XmlSerializer

        'ユーザデータフォルダの生成
        If Directory.Exists(UserFd) = False Then
            Directory.CreateDirectory(UserFd)
        End If
        iniFile = UserFd & "\ini.xml"

        'iniファイルの存在をチェック
        If File.Exists(iniFile) Then
            '.iniファイルの読み込み
            Try
                objSerialiser = New System.Xml.Serialization.XmlSerializer(GetType(GetCheckClass))
                fStream = New FileStream(iniFile, FileMode.Open)
                checkclass = CType(objSerialiser.Deserialize(fStream), GetCheckClass)
                fStream.Close()
                '値の取得・代入
                TextBox_SoundFileName.Text = checkclass.CkArray(0)
                ComboBox_RepeatTime.Text = checkclass.CkArray(1)
                ComboBox_SkipSec.Text = checkclass.CkArray(2)
                TextBox_StartPosition.Text = checkclass.CkArray(3)
                TextBox_EndPosition.Text = checkclass.CkArray(4)
                ' Index 5 and index 6 are saved as integers and must fall inside each control's
                ' range, or the Catch reports the error.
                DomainUpDown_PlaySpeed.SelectedIndex = checkclass.CkArray(5)
                HScrollBar_SoundValue.Value = checkclass.CkArray(6)
                xmlCode = checkclass.CkArray(7)
                ' Line breaks in the note come back from the XML as LF, so they are widened to
                ' CRLF for the text box.
                TextBox_Note.Text = xmlCode.Replace(vbLf, vbCrLf)
            Catch exp As Exception
                ' fStream is still Nothing if the stream never opened.
                If fStream IsNot Nothing Then fStream.Close()
                MessageBox.Show(exp.Message.ToString)
            End Try

        Else
            '.iniファイルがなければ初期設定にする
            Me.TextBox_StartPosition.Text = 1
            Me.TextBox_EndPosition.Text = 10
            Me.ComboBox_RepeatTime.Text = 1
            Me.ComboBox_SkipSec.Text = 30
            Me.DomainUpDown_PlaySpeed.SelectedIndex = 7
            Me.HScrollBar_SoundValue.Value = 7
        End If

        'ローカル環境での認証
        Dim lCheck As Boolean = False
        ' The license file has the same XML shape as the settings, with the serial as the first
        ' list entry.
        licenseFile = UserFd & "\License.xml"
        If File.Exists(licenseFile) Then
            objSerialiser = New System.Xml.Serialization.XmlSerializer(GetType(GetCheckClass))
            fStream = New FileStream(licenseFile, FileMode.Open)
            checkclass = CType(objSerialiser.Deserialize(fStream), GetCheckClass)
            fStream.Close()
            slicense = checkclass.CkArray(0)
            'シリアル番号の一致判定
            If slicense = "YOUR-LICENSE-KEY" Then
                lCheck = True
                MenuItem_License.Visible = False
            End If
        End If

        '期限内処理
        If lCheck Then
        Else
            ' With no match, once the fixed limit is past, both play commands are disabled; the
            ' other buttons stay enabled.
            dLimit = Date.Parse("2015/10/31")
            dToday = DateTime.Now

            Dim result As Integer = DateTime.Compare(dToday, dLimit)
            If result > 0 Then 'resultが0より大きい時
                Cmd_Play.Enabled = False
                Cmd_PlayTime.Enabled = False
                MessageBox.Show("ご利用の有効期限は、" & dLimit & "までです。" & "有効期限を過ぎました。")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the current control values to ini.xml; the Add order fixes the indices 0 to 7 that
    ''' Form1_Load reads back.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim iniFile As String
        Dim objWriter As System.Xml.Serialization.XmlSerializer
        Dim fStream As FileStream
        Try
            ''変数の生成とセット
            '保存用変数の生成
            Dim checkclass As New GetCheckClass()
            '値のセット
            checkclass.CkArray.Add(TextBox_SoundFileName.Text)
            checkclass.CkArray.Add(ComboBox_RepeatTime.Text)
            checkclass.CkArray.Add(ComboBox_SkipSec.Text)
            checkclass.CkArray.Add(TextBox_StartPosition.Text)
            checkclass.CkArray.Add(TextBox_EndPosition.Text)
            checkclass.CkArray.Add(DomainUpDown_PlaySpeed.SelectedIndex)
            checkclass.CkArray.Add(HScrollBar_SoundValue.Value)
            checkclass.CkArray.Add(TextBox_Note.Text)

            'オートセーブファイルのパス設定
            iniFile = UserFd & "\ini.xml"

            objWriter = New System.Xml.Serialization.XmlSerializer(GetType(GetCheckClass))
            ' Create truncates any earlier settings file before writing.
            fStream = New FileStream(iniFile, FileMode.Create)
            objWriter.Serialize(fStream, checkclass)
            fStream.Close()

        Catch exp As Exception
            MessageBox.Show(exp.Message.ToString)
        End Try

    End Sub

    'オートセーブ×セーブファイル用クラス
    Public Class GetCheckClass
        ''' <summary>
        ''' Untyped list serialized by XmlSerializer; it holds strings plus the two integer values.
        ''' </summary>
        Public CkArray As New ArrayList
    End Class
End Class
