Public Class DialogMdbSet

    Private Sub DialogMdbSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdbFileName.Text = strMDBFileName
        MdbPasswd.Text = strMDBPasswd
    End Sub

    Private Sub Browse_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse_Button.Click
        Dim OpenFileDialog As New OpenFileDialog()
        OpenFileDialog.Title = "MDBファイルの選択"
        OpenFileDialog.FileName = MdbFileName.Text
        OpenFileDialog.Filter = "データベース ファイル|*.mdb|すべてのファイル|*.*"
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then
            MdbFileName.Text = OpenFileDialog.FileName
        End If
        OpenFileDialog.Dispose()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not System.IO.File.Exists(MdbFileName.Text) Then
            MessageBox.Show("指定されたMDBファイルが見つかりません。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ClassRegistry.setMdbFileValue(MdbFileName.Text, MdbPasswd.Text)
        strMDBFileName = MdbFileName.Text
        strMDBPasswd = MdbPasswd.Text
        ' The ledger builds its connection when it is made, so the next one is made for this file.
        My.Forms.CustomerData = Nothing
        ' The main window reloads its list from the chosen file when it is activated again.
        TopMenuOpenFlag = 1
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
