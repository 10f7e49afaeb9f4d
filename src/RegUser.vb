' Edits the registered user name, group name and code number, which are pre-filled from shared
' values when the form loads. On OK it rejects an empty name, an empty code, or a code whose
' trimmed length is not 4. It then saves through setMasterValue and copies the values back into
' the shared variables. When ModeFlag is nonzero and the name or code changed, the user must
' confirm first, after which the serial values are cleared and ModeFlag is reset to 0.
Option Strict Off
Option Explicit On

Friend Class RegUser
	Inherits System.Windows.Forms.Form
	
	Private Sub Cancel_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel_Button.Click
		'ウインドウを閉じてタスクを終了する
		Me.Close()
	End Sub
	
	Private Sub RegUser_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		RegistrationName.Text = RegUserName
		RegistrationGroup.Text = RegGroupName
		RegistrationCode.Text = RegCodeNumber
	End Sub
	
	
	Private Sub OkButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
		Dim tmpUserName, tmpGroupName, tmpCodeNumber As String
		
		'値を取得
		tmpUserName = RegistrationName.Text
		tmpGroupName = RegistrationGroup.Text
		tmpCodeNumber = RegistrationCode.Text
		
		'空欄なら次へ進ませない
		If Len(Trim(tmpUserName)) = 0 Then
            MessageBox.Show("ユーザー名が入力されていません", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
		End If
		
		' The empty check comes before the length check, so an empty code gets its own message,
		' while "12" fails only at the length test.
		If Len(Trim(tmpCodeNumber)) = 0 Then
			MessageBox.Show("暗証番号が入力されていません", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		' Trim is used only for checking; the untrimmed text is what gets saved, so " 1234 "
		' passes and is stored with its spaces.
		If Len(Trim(tmpCodeNumber)) <> 4 Then
			MessageBox.Show("入力された暗証番号が正しくありません", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		
		If ModeFlag = 0 Then
			'セットアップモード
			Call setMasterValue(tmpUserName, tmpGroupName, tmpCodeNumber)
			RegUserName = tmpUserName
			RegGroupName = tmpGroupName
			RegCodeNumber = tmpCodeNumber
			
			'メインメニューのグレーアウトを解除
			TopMenu.mnuRegKey.Enabled = True
		Else
			
			' The group name is not compared, so changing only the group saves without a prompt
			' and keeps the serial values.
			If RegUserName = tmpUserName And RegCodeNumber = tmpCodeNumber Then
				'セットアップモード以外で、ユーザー名と暗証番号に変更がない場合
				Call setMasterValue(tmpUserName, tmpGroupName, tmpCodeNumber)
				RegUserName = tmpUserName
				RegGroupName = tmpGroupName
				RegCodeNumber = tmpCodeNumber
				
			Else
				'セットアップモード以外で、ユーザー名と暗証番号に変更がある場合
				If MessageBox.Show("登録済のユーザー情報を変更する場合、新たにシリアル番号を取得しなければなりません。" & vbCrLf & "また、シリアル番号を登録するまでの間、機能制限のある試用モードとなります。" & vbCrLf & "よろしいですか？", "ZALLALOR", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Cancel Then
					Exit Sub
				Else
					Call setMasterValue(tmpUserName, tmpGroupName, tmpCodeNumber)
					RegUserName = tmpUserName
					RegGroupName = tmpGroupName
					RegCodeNumber = tmpCodeNumber
					
					'シリアルキー変数を空にする
					Call delSerialValue()
					RegSerialKey1 = ""
					RegSerialKey2 = ""
					RegSerialKey3 = ""
					
					'機能劣化モード
					TopMenu.mnuRegKey.Enabled = True
					' With ModeFlag at 0, the next OK takes the setup branch, which saves without
					' comparing or prompting.
					ModeFlag = 0
				End If
				
			End If
			
		End If
		
		'閉じてタスク終了
		Me.Close()
	End Sub
End Class
