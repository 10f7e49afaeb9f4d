<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuList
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.dgvFoodMenu = New System.Windows.Forms.DataGridView
        Me.dgvDrinkMenu = New System.Windows.Forms.DataGridView
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        CType(Me.dgvFoodMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDrinkMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "食べ物メニュー"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(292, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "飲み物メニュー"
        '
        'dgvFoodMenu
        '
        Me.dgvFoodMenu.AllowUserToAddRows = False
        Me.dgvFoodMenu.AllowUserToDeleteRows = False
        Me.dgvFoodMenu.Location = New System.Drawing.Point(12, 27)
        Me.dgvFoodMenu.Name = "dgvFoodMenu"
        Me.dgvFoodMenu.ReadOnly = True
        Me.dgvFoodMenu.RowHeadersWidth = 25
        Me.dgvFoodMenu.RowTemplate.Height = 21
        Me.dgvFoodMenu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFoodMenu.Size = New System.Drawing.Size(270, 240)
        Me.dgvFoodMenu.TabIndex = 2
        '
        'dgvDrinkMenu
        '
        Me.dgvDrinkMenu.AllowUserToAddRows = False
        Me.dgvDrinkMenu.AllowUserToDeleteRows = False
        Me.dgvDrinkMenu.Location = New System.Drawing.Point(292, 27)
        Me.dgvDrinkMenu.Name = "dgvDrinkMenu"
        Me.dgvDrinkMenu.ReadOnly = True
        Me.dgvDrinkMenu.RowHeadersWidth = 25
        Me.dgvDrinkMenu.RowTemplate.Height = 21
        Me.dgvDrinkMenu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDrinkMenu.Size = New System.Drawing.Size(270, 240)
        Me.dgvDrinkMenu.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(422, 277)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(495, 277)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "キャンセル"
        '
        'MenuList
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(574, 310)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.dgvDrinkMenu)
        Me.Controls.Add(Me.dgvFoodMenu)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MenuList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "メニュー一覧"
        CType(Me.dgvFoodMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDrinkMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvFoodMenu As System.Windows.Forms.DataGridView
    Friend WithEvents dgvDrinkMenu As System.Windows.Forms.DataGridView
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
