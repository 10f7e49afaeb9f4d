<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogLicensing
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
        Me.LicenseText = New System.Windows.Forms.TextBox
        Me.Accept_Button = New System.Windows.Forms.Button
        Me.Decline_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(329, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "以下の使用許諾契約書をお読みになり、同意される場合は「同意する」を押して下さい。"
        '
        'LicenseText
        '
        Me.LicenseText.Location = New System.Drawing.Point(12, 33)
        Me.LicenseText.Multiline = True
        Me.LicenseText.Name = "LicenseText"
        Me.LicenseText.ReadOnly = True
        Me.LicenseText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LicenseText.Size = New System.Drawing.Size(460, 220)
        Me.LicenseText.TabIndex = 1
        Me.LicenseText.Text = "ZALLALOR 使用許諾契約書" & vbCrLf & vbCrLf & _
            "1. 本ソフトウェアは試用期間(30日間)に限り無償でご利用いただけます。試用期間の経過後も引き続きご利用いただく場合は、シリアル番号を取得してライセンス登録を行って下さい。" & vbCrLf & _
            "2. 本ソフトウェアの複製、改変、逆アセンブル、再配布を禁止します。" & vbCrLf & _
            "3. 本ソフトウェアの使用により生じたいかなる損害についても、著作権者は責任を負いません。" & vbCrLf & _
            "4. 本契約に同意されない場合は、本ソフトウェアをご利用いただけません。"
        '
        'Accept_Button
        '
        Me.Accept_Button.Location = New System.Drawing.Point(296, 265)
        Me.Accept_Button.Name = "Accept_Button"
        Me.Accept_Button.Size = New System.Drawing.Size(85, 23)
        Me.Accept_Button.TabIndex = 2
        Me.Accept_Button.Text = "同意する"
        Me.Accept_Button.UseVisualStyleBackColor = True
        '
        'Decline_Button
        '
        Me.Decline_Button.Location = New System.Drawing.Point(387, 265)
        Me.Decline_Button.Name = "Decline_Button"
        Me.Decline_Button.Size = New System.Drawing.Size(85, 23)
        Me.Decline_Button.TabIndex = 3
        Me.Decline_Button.Text = "同意しない"
        Me.Decline_Button.UseVisualStyleBackColor = True
        '
        'DialogLicensing
        '
        Me.AcceptButton = Me.Accept_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 312)
        Me.ControlBox = False
        Me.Controls.Add(Me.Decline_Button)
        Me.Controls.Add(Me.Accept_Button)
        Me.Controls.Add(Me.LicenseText)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogLicensing"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ZALLALOR 使用許諾契約"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LicenseText As System.Windows.Forms.TextBox
    Friend WithEvents Accept_Button As System.Windows.Forms.Button
    Friend WithEvents Decline_Button As System.Windows.Forms.Button

End Class
