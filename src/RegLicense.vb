''' <summary>
''' Checks a serial number typed into three boxes against one built from the registered group name,
''' or the user name when there is no group, together with the PIN. On a match it stores the three
''' parts, switches the program to product mode, disables the main menu's registration item and
''' closes the dialog with OK.
''' </summary>
Public Class RegLicense

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim tmpKey1, tmpKey2, tmpKey3 As String
        tmpKey1 = Trim(SerialKey1.Text)
        tmpKey2 = Trim(SerialKey2.Text)
        tmpKey3 = Trim(SerialKey3.Text)

        '空欄なら次へ進ませない
        If Len(tmpKey1) = 0 Or Len(tmpKey2) = 0 Or Len(tmpKey3) = 0 Then
            MessageBox.Show("シリアル番号が入力されていません", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The serial is built as TopMenu_Load builds it: from the group name when there is one,
        ' else from the user name, with the PIN.
        If (Len(RegGroupName)) = 0 Then
            Serial_Formation(RegUserName, RegCodeNumber)
        Else
            Serial_Formation(RegGroupName, RegCodeNumber)
        End If
        ' The trimmed parts are joined with no separator, so only the combined text counts:
        ' "AB","CD","EF" and "ABC","D","EF" both give "ABCDEF".
        If SerialCode <> tmpKey1 & tmpKey2 & tmpKey3 Then
            MessageBox.Show("入力されたシリアル番号が正しくありません", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Call setSerialValue(tmpKey1, tmpKey2, tmpKey3)
        RegSerialKey1 = tmpKey1
        RegSerialKey2 = tmpKey2
        RegSerialKey3 = tmpKey3
        '製品モード
        ModeFlag = 1
        TopMenu.mnuRegKey.Enabled = False
        MessageBox.Show("ライセンス登録が完了しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
