''' <summary>
''' Saves the typed serial to License.xml in Form1.UserFd, serialized as a Form1.GetCheckClass whose
''' CkArray holds only that entry. On success the user is told and the form closes. Any exception is
''' shown in a message box, and the form stays open.
''' </summary>
Public Class License

    'シリアル番号の登録（次回起動時に Form1_Load が照合する）
    Private Sub Cmd_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Register.Click
        Dim licenseFile As String
        Dim objWriter As System.Xml.Serialization.XmlSerializer
        Dim fStream As IO.FileStream
        Try
            Dim checkclass As New Form1.GetCheckClass()
            checkclass.CkArray.Add(TextBox_Serial.Text)

            licenseFile = Form1.UserFd & "\License.xml"

            objWriter = New System.Xml.Serialization.XmlSerializer(GetType(Form1.GetCheckClass))
            ' FileMode.Create overwrites any earlier License.xml, so only the latest serial is
            ' kept.
            fStream = New IO.FileStream(licenseFile, IO.FileMode.Create)
            objWriter.Serialize(fStream, checkclass)
            fStream.Close()

            MessageBox.Show("ライセンスを登録しました。次回起動時から有効になります。")
            Me.Close()
        Catch exp As Exception
            MessageBox.Show(exp.Message.ToString)
        End Try
    End Sub

End Class
