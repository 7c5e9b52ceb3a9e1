''' <summary>
''' Checks the note commands. Open reads a UTF-8 file into TextBox_Note, overwrite writes back to
''' that same path, and save-as writes to a new one. Overwrite with no file chosen yet refuses with
''' a message.
''' </summary>
Public Class NotesTests
    Inherits FormTest

    <Fact>
    Public Sub OpenOverwriteAndSaveAsKeepTheNotesInUtf8Files()
        Dim form = LoadForm()
        Dim notes = Path.Combine(Folder, "notes.txt")
        File.WriteAllText(notes, "聞き取り" & vbCrLf & "メモ", Encoding.UTF8)

        ' The CRLF between the lines must survive the round trip intact.
        Answer(Sub() form.MenuItem_OpenTextFile.PerformClick(), notes)
        Assert.Equal("聞き取り" & vbCrLf & "メモ", form.TextBox_Note.Text)

        form.TextBox_Note.Text = "書き直し"
        ' This call is not wrapped in Answer, so it must open no dialog: overwrite reuses the path
        ' from the open.
        form.MenuItem_SaveTextFile.PerformClick()
        Assert.Equal("書き直し", File.ReadAllText(notes, Encoding.UTF8))

        Dim copy = Path.Combine(Folder, "copy.txt")
        Answer(Sub() form.MenuItem_SaveAsTextFile.PerformClick(), copy)
        Assert.Equal("書き直し", File.ReadAllText(copy, Encoding.UTF8))
    End Sub

    <Fact>
    Public Sub OverwriteWithNoFileYetSaysSoAndWritesNothing()
        Dim form = LoadForm()
        form.TextBox_Note.Text = "メモ"

        Dim messages = Answer(Sub() form.MenuItem_SaveTextFile.PerformClick())

        Assert.Contains("上書き保存出来ません", Assert.Single(messages))
        ' Checking every *.txt in Folder rules out a write under any name.
        Assert.Empty(Directory.GetFiles(Folder, "*.txt"))
    End Sub

End Class
