''' <summary>
''' Drives Form1 as a user would: each form gets its own settings folder, modal windows are
''' answered, and waits pump the message loop so that the forms' timers tick.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected ReadOnly Mp3 As String = Path.Combine(Folder, "test.mp3")
    Private ReadOnly Forms As New List(Of Form)

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(FormTest).Assembly.Location), "test.mp3"), Mp3)
    End Sub

    ''' <summary>A Form1 that keeps its settings in Folder, loaded; Messages gets what it showed.</summary>
    Protected Function LoadForm(Optional ByVal Messages As List(Of String) = Nothing) As Form1
        Dim form As New Form1()
        form.UserFd = Folder
        Forms.Add(form)
        Dim shown = Answer(Sub() form.Show())
        If Messages IsNot Nothing Then Messages.AddRange(shown)
        Return form
    End Function

    ''' <summary>
    ''' Runs the action and answers each modal window it opens: a message box is closed and its text
    ''' returned, a file dialog is given FileName and accepted.
    ''' </summary>
    Protected Shared Function Answer(ByVal action As Action, Optional ByVal FileName As String = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If dialog.GetType().Name = "MessageBoxForm" Then
                        texts.Add(CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)))
                        dialog.Close()
                    ElseIf dialog.AcceptButton IsNot Nothing AndAlso FileName IsNot Nothing AndAlso dialog.ActiveControl IsNot Nothing Then
                        dialog.ActiveControl.Text = FileName
                        CType(dialog.AcceptButton, Button).PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Raises a button's Click as a user's click does, whether or not the trial has disabled it.</summary>
    Protected Shared Sub Press(ByVal button As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
    End Sub

    ''' <summary>Pumps the message loop until the condition holds; fails after ten seconds.</summary>
    Protected Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit = DateTime.Now.AddSeconds(10)
        Do Until condition()
            Assert.True(DateTime.Now < limit, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form In Forms
            form.Dispose()
        Next
        Directory.Delete(Folder, True)
    End Sub

End Class
