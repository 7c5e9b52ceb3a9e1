<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class License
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_Serial = New System.Windows.Forms.Label()
        Me.TextBox_Serial = New System.Windows.Forms.TextBox()
        Me.Cmd_Register = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Serial
        '
        Me.Label_Serial.ForeColor = System.Drawing.Color.Navy
        Me.Label_Serial.Location = New System.Drawing.Point(12, 15)
        Me.Label_Serial.Name = "Label_Serial"
        Me.Label_Serial.Size = New System.Drawing.Size(80, 15)
        Me.Label_Serial.TabIndex = 0
        Me.Label_Serial.Text = "シリアル番号"
        '
        'TextBox_Serial
        '
        Me.TextBox_Serial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Serial.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox_Serial.Location = New System.Drawing.Point(94, 12)
        Me.TextBox_Serial.Name = "TextBox_Serial"
        Me.TextBox_Serial.Size = New System.Drawing.Size(220, 19)
        Me.TextBox_Serial.TabIndex = 1
        '
        'Cmd_Register
        '
        Me.Cmd_Register.ForeColor = System.Drawing.Color.Navy
        Me.Cmd_Register.Location = New System.Drawing.Point(214, 42)
        Me.Cmd_Register.Name = "Cmd_Register"
        Me.Cmd_Register.Size = New System.Drawing.Size(100, 30)
        Me.Cmd_Register.TabIndex = 2
        Me.Cmd_Register.Text = "登録"
        Me.Cmd_Register.UseVisualStyleBackColor = True
        '
        'License
        '
        Me.AcceptButton = Me.Cmd_Register
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 84)
        Me.Controls.Add(Me.Label_Serial)
        Me.Controls.Add(Me.TextBox_Serial)
        Me.Controls.Add(Me.Cmd_Register)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "License"
        Me.Text = "ライセンス登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Serial As System.Windows.Forms.Label
    Friend WithEvents TextBox_Serial As System.Windows.Forms.TextBox
    Friend WithEvents Cmd_Register As System.Windows.Forms.Button

End Class
