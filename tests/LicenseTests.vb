''' <summary>
''' Registers a wrong serial through the menu and checks that License.xml deserializes back to it. A
''' fresh Form1 still starts locked, showing the expired-trial message and disabled play buttons.
''' </summary>
Public Class LicenseTests
    Inherits FormTest

    <Fact>
    Public Sub RegisteringASerialWritesLicenseXmlAndAWrongOneLeavesTheTrialInForce()
        Dim main = テープ起こしアシストツール.My.MyProject.Forms.Form1
        ' Pointing UserFd at this test's Folder makes License.xml land where the check below reads
        ' it.
        main.UserFd = Folder
        Try
            main.MenuItem_License.PerformClick()
            Dim registration = テープ起こしアシストツール.My.MyProject.Forms.License
            registration.TextBox_Serial.Text = "NOT-THE-SERIAL"
            Dim said = Answer(Sub() Press(registration.Cmd_Register))
            Assert.Contains("次回起動時", Assert.Single(said))
            ' The catch branch never closes the form, so being disposed shows the success path
            ' ran.
            Assert.True(registration.IsDisposed)
        Finally
            main.Dispose()
        End Try

        Dim serialiser As New Xml.Serialization.XmlSerializer(GetType(Form1.GetCheckClass))
        Using stream = File.OpenRead(Path.Combine(Folder, "License.xml"))
            Assert.Equal("NOT-THE-SERIAL", CType(serialiser.Deserialize(stream), Form1.GetCheckClass).CkArray(0))
        End Using

        Dim messages As New List(Of String)
        ' This second Form1 reads the same Folder, so it sees the written file.
        Dim form = LoadForm(messages)
        Assert.False(form.Cmd_Play.Enabled)
        Assert.False(form.Cmd_PlayTime.Enabled)
        Assert.True(form.MenuItem_License.Visible)
        ' There is exactly one message, the expiry notice, so the wrong serial unlocked nothing.
        Assert.Contains("有効期限を過ぎました", Assert.Single(messages))
    End Sub

End Class
