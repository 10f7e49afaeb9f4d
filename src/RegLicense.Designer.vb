<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegLicense
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.SerialKey1 = New System.Windows.Forms.TextBox
        Me.SerialKey2 = New System.Windows.Forms.TextBox
        Me.SerialKey3 = New System.Windows.Forms.TextBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "発行されたシリアル番号を入力して下さい。"
        '
        'SerialKey1
        '
        Me.SerialKey1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.SerialKey1.Location = New System.Drawing.Point(18, 40)
        Me.SerialKey1.MaxLength = 5
        Me.SerialKey1.Name = "SerialKey1"
        Me.SerialKey1.Size = New System.Drawing.Size(60, 19)
        Me.SerialKey1.TabIndex = 1
        '
        'SerialKey2
        '
        Me.SerialKey2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.SerialKey2.Location = New System.Drawing.Point(86, 40)
        Me.SerialKey2.MaxLength = 5
        Me.SerialKey2.Name = "SerialKey2"
        Me.SerialKey2.Size = New System.Drawing.Size(60, 19)
        Me.SerialKey2.TabIndex = 2
        '
        'SerialKey3
        '
        Me.SerialKey3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.SerialKey3.Location = New System.Drawing.Point(154, 40)
        Me.SerialKey3.MaxLength = 8
        Me.SerialKey3.Name = "SerialKey3"
        Me.SerialKey3.Size = New System.Drawing.Size(90, 19)
        Me.SerialKey3.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(104, 76)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(177, 76)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "キャンセル"
        '
        'RegLicense
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(264, 111)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.SerialKey3)
        Me.Controls.Add(Me.SerialKey2)
        Me.Controls.Add(Me.SerialKey1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegLicense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ライセンス登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SerialKey1 As System.Windows.Forms.TextBox
    Friend WithEvents SerialKey2 As System.Windows.Forms.TextBox
    Friend WithEvents SerialKey3 As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
