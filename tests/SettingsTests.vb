''' <summary>
''' Checks settings persistence. With no ini.xml in a new folder, the form shows its defaults behind
''' the expired-trial lock. Quitting writes ini.xml, and a second Form1 on the same folder restores
''' each field from it.
''' </summary>
Public Class SettingsTests
    Inherits FormTest

    <Fact>
    Public Sub StartWithoutIniLoadsDefaultsBehindTheExpiredTrial()
        Dim messages As New List(Of String)
        Dim form = LoadForm(messages)

        ' The defaults are range 1 to 10, one repeat, a 30-second skip, ×1 speed and volume 7.
        Assert.Equal({"1", "10", "1", "30", "×1", "7"},
                     {form.TextBox_StartPosition.Text, form.TextBox_EndPosition.Text, form.ComboBox_RepeatTime.Text,
                      form.ComboBox_SkipSec.Text, form.DomainUpDown_PlaySpeed.Text, form.Label_SoundValue.Text})
        Assert.False(form.Cmd_Play.Enabled)
        Assert.False(form.Cmd_PlayTime.Enabled)
        ' Even with defaults loaded, the trial check still disables playback and shows one expiry
        ' message.
        Assert.Contains("有効期限を過ぎました", Assert.Single(messages))
    End Sub

    <Fact>
    Public Sub QuitWritesIniAndTheNextStartRestoresIt()
        Dim form = LoadForm()
        form.TextBox_SoundFileName.Text = Mp3
        form.ComboBox_RepeatTime.Text = "3"
        form.ComboBox_SkipSec.Text = "10"
        form.TextBox_StartPosition.Text = "5"
        form.TextBox_EndPosition.Text = "20"
        ' Index 2 reads back as ×1.5.
        form.DomainUpDown_PlaySpeed.SelectedIndex = 2
        form.HScrollBar_SoundValue.Value = 4
        form.TextBox_Note.Text = "一行目" & vbCrLf & "二行目"
        ' Quit writes ini.xml before the next load; the multi-line note must come back with its
        ' CRLF.
        form.MenuItem_Quit.PerformClick()
        Assert.True(File.Exists(Path.Combine(Folder, "ini.xml")))

        Dim again = LoadForm()
        Assert.Equal({Mp3, "3", "10", "5", "20", "×1.5", "4", "一行目" & vbCrLf & "二行目"},
                     {again.TextBox_SoundFileName.Text, again.ComboBox_RepeatTime.Text, again.ComboBox_SkipSec.Text,
                      again.TextBox_StartPosition.Text, again.TextBox_EndPosition.Text, again.DomainUpDown_PlaySpeed.Text,
                      again.Label_SoundValue.Text, again.TextBox_Note.Text})
    End Sub

End Class
