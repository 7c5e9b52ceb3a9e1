''' <summary>
''' Playback through Form1's buttons and timer, on the MCI stand-in. test.mp3 is 8 seconds long and time
''' passes for real, so each check waits for the state it expects.
''' </summary>
Public Class PlaybackTests
    Inherits FormTest

    ''' <summary>
    ''' Loads a form, plays test.mp3 from the start and returns once the status reads 再生中, the
    ''' shared setup for several tests.
    ''' </summary>
    Private Function Playing() As Form1
        Dim form = LoadForm()
        form.TextBox_SoundFileName.Text = Mp3
        Press(form.Cmd_Play)
        WaitFor(Function() form.Label_Status.Text = "再生中")
        Return form
    End Function

    Private Shared Function Seconds(ByVal form As Form1) As Integer
        Return CInt(form.Label_Position.Text)
    End Function

    ''' <summary>
    ''' Setting Value raises no Scroll event, so the protected OnScroll is invoked by reflection to
    ''' act like a user's drag.
    ''' </summary>
    Private Shared Sub Scroll(ByVal form As Form1, ByVal Value As Integer)
        form.TrackBar_SoundPosition.Value = Value
        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.TrackBar_SoundPosition, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub PlayAtTheChosenSpeedLocksSpeedAndVolumeUntilStopAndRefusesAMissingFile()
        Dim form = LoadForm()
        form.TextBox_SoundFileName.Text = Mp3
        form.DomainUpDown_PlaySpeed.SelectedIndex = 0
        Press(form.Cmd_Play)
        WaitFor(Function() form.Label_Status.Text = "再生中")
        ' Maximum equals the 8-second length, so the trackbar moves one step per second.
        Assert.Equal(8, form.TrackBar_SoundPosition.Maximum)
        Assert.False(form.DomainUpDown_PlaySpeed.Enabled)
        Assert.False(form.HScrollBar_SoundValue.Enabled)

        ' ×1.7: three seconds of the file pass in about 1.8 seconds.
        WaitFor(Function() Seconds(form) = 1)
        Dim started = DateTime.Now
        WaitFor(Function() Seconds(form) = 4)
        ' Timing starts at second 1, which leaves out the start-up delay. Three file seconds in
        ' about 1.8 s gives roughly 1.67, inside 1.3 to 2.2, which allows for tick granularity.
        Assert.InRange(3 / (DateTime.Now - started).TotalSeconds, 1.3, 2.2)

        Press(form.Cmd_Stop)
        WaitFor(Function() form.Label_Status.Text = "停止")
        Assert.True(form.DomainUpDown_PlaySpeed.Enabled)
        Assert.True(form.HScrollBar_SoundValue.Enabled)

        form.TextBox_SoundFileName.Text = Path.Combine(Folder, "none.mp3")
        Assert.Contains("存在しません", Assert.Single(Answer(Sub() Press(form.Cmd_Play))))
    End Sub

    <Fact>
    Public Sub PauseHoldsThePositionAndResumeGoesOnFromIt()
        Dim form = Playing()
        Press(form.Cmd_Pause)
        WaitFor(Function() form.Label_Status.Text = "一時停止")
        Dim held = Seconds(form)
        Dim until = DateTime.Now.AddSeconds(1.5)
        ' A 1.5-second wait is longer than one step, so a still-moving position would have
        ' changed.
        WaitFor(Function() DateTime.Now > until)
        Assert.Equal(held, Seconds(form))

        Press(form.Cmd_Resume)
        ' Requiring the position to pass held, not just the status, shows playback really moved
        ' on.
        WaitFor(Function() form.Label_Status.Text = "再生中" AndAlso Seconds(form) > held)

        Press(form.Cmd_Stop)
        WaitFor(Function() form.Label_Status.Text = "停止")
    End Sub

    <Fact>
    Public Sub RewindAndFastForwardSkipTheChosenSecondsAndRestartPastEitherEnd()
        Dim form = LoadForm()
        ' Before playback starts, both skip buttons only answer with this message.
        Assert.Equal("再生中にしてから実行してください。", Assert.Single(Answer(Sub() Press(form.Cmd_PlayRewind))))
        Assert.Equal("再生中にしてから実行してください。", Assert.Single(Answer(Sub() Press(form.Cmd_PlayForwarding))))

        form = Playing()
        form.ComboBox_SkipSec.Text = "5"
        Press(form.Cmd_PlayForwarding)
        ' Forward from 0 by 5 seconds gives 5.
        WaitFor(Function() Seconds(form) = 5)
        Scroll(form, 6)
        WaitFor(Function() Seconds(form) >= 6)
        Press(form.Cmd_PlayRewind)
        ' Rewinding 5 from 6 lands at 1.
        WaitFor(Function() Seconds(form) = 1)

        Scroll(form, 3)
        WaitFor(Function() Seconds(form) >= 3)
        Press(form.Cmd_PlayRewind)
        ' Rewinding 5 from 3 would give -2, so the result is 0.
        WaitFor(Function() Seconds(form) = 0)

        Scroll(form, 4)
        WaitFor(Function() Seconds(form) >= 4)
        Press(form.Cmd_PlayForwarding)
        ' Forward 5 from 4 would pass the 8-second end, so it goes back to 0 and keeps playing.
        WaitFor(Function() Seconds(form) = 0 AndAlso form.Label_Status.Text = "再生中")
    End Sub

    <Fact>
    Public Sub RangePlayRepeatsTheRangeAndThenPauses()
        Dim form = Playing()
        form.TextBox_StartPosition.Text = "1"
        form.TextBox_EndPosition.Text = "2"
        form.ComboBox_RepeatTime.Text = "2"
        Press(form.Cmd_PlayTime)

        ' jumps counts each move from 2 back to 1, that is, each return to the range start.
        Dim jumps = 0, last = Seconds(form)
        WaitFor(Function()
                    If last = 2 AndAlso Seconds(form) = 1 Then jumps += 1
                    last = Seconds(form)
                    Return form.Label_Status.Text = "一時停止"
                End Function)
        ' Range 1 to 2 played twice gives one jump between passes, and it ends paused at the end
        ' second, 2.
        Assert.Equal(1, jumps)
        Assert.Equal(2, Seconds(form))

        form.TextBox_StartPosition.Text = "3"
        ' A start of 3 against an end of 2 is refused.
        Assert.Contains("開始時間より大きな秒数", Assert.Single(Answer(Sub() Press(form.Cmd_PlayTime))))
    End Sub

    <Fact>
    Public Sub NextRangeMovesOnByItsLengthAndPauses()
        Dim form = Playing()
        form.TextBox_StartPosition.Text = "2"
        form.TextBox_EndPosition.Text = "4"
        Press(form.Cmd_SkipTime)
        ' Range 2 to 4 is 2 long, so it becomes 4 to 6. The boxes change within the click, so they
        ' are checked before any wait.
        Assert.Equal({"4", "6"}, {form.TextBox_StartPosition.Text, form.TextBox_EndPosition.Text})
        WaitFor(Function() form.Label_Status.Text = "一時停止")
    End Sub

    <Fact>
    Public Sub ShortcutsReachTheirButtons()
        Dim form = Playing()
        Dim keys = GetType(Form1).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Calls the protected ProcessCmdKey with an empty Message and Ctrl plus the key. True
        ' means the form handled the key.
        Dim press = Function(key As Keys) CBool(keys.Invoke(form, {New Message(), Windows.Forms.Keys.Control Or key}))

        ' Ctrl+S pauses and Ctrl+D resumes.
        Assert.True(press(Windows.Forms.Keys.S))
        WaitFor(Function() form.Label_Status.Text = "一時停止")
        Assert.True(press(Windows.Forms.Keys.D))
        WaitFor(Function() form.Label_Status.Text = "再生中")

        form.TextBox_Note.Text = "メモ全体"
        Assert.True(press(Windows.Forms.Keys.A))
        ' Ctrl+A selects the whole note, and メモ全体 is four characters.
        Assert.Equal(4, form.TextBox_Note.SelectionLength)
    End Sub

    <Fact>
    Public Sub PositionButtonsTrackbarElapsedTimeAndVolumeFollowTheShownPosition()
        Dim form = Playing()
        Scroll(form, 3)
        WaitFor(Function() Seconds(form) = 3)
        Press(form.Cmd_Pause)
        WaitFor(Function() form.Label_Status.Text = "一時停止")

        Press(form.Cmd_StartPosition)
        Press(form.Cmd_EndPosition)
        ' Both buttons copy the shown position, so start and end both equal it.
        Assert.Equal({form.Label_Position.Text, form.Label_Position.Text}, {form.TextBox_StartPosition.Text, form.TextBox_EndPosition.Text})

        form.TextBox_Note.Text = "前後"
        form.TextBox_Note.SelectionStart = 1
        Press(form.Cmd_InsertElapsedTime)
        ' The time is inserted at the caret, between 前 and 後.
        Assert.Equal("前" & form.Label_Time.Text & "後", form.TextBox_Note.Text)
        ' Label_Time is hh:mm:ss of the position, so 3 seconds shows as 00:00:03.
        Assert.Equal("00:00:0" & form.Label_Position.Text, form.Label_Time.Text)
        Assert.Equal(1, form.TextBox_Note.SelectionStart)

        form.HScrollBar_SoundValue.Value = 3
        ' The volume label shows the scrollbar value as it is.
        Assert.Equal("3", form.Label_SoundValue.Text)
    End Sub

End Class
