Module MainModule

	Public Const MDB_FILE_NAME As String = "ZALLALOR.mdb"
	Public strMDBFileName As String

	Public Const REG_FILE_NAME As String = "regPLAT.nbs"
	Public strMDBPasswd As String
	Public Const REGPASS As String = "Pelvolor459"

	Public RegUserName As String
	Public RegGroupName As String
	Public RegCodeNumber As String
	Public ModeFlag As Short

	Public SerialCode As String
	Public RegSerialKey1 As String
	Public RegSerialKey2 As String
	Public RegSerialKey3 As String
	Public CryptFlag As String
	Public CryptCode As String

	Public OrgCode As String
	Public RegVersion As String
	Public OrgPasswd As String
	Public CryptPasswd As String
	Public TopMenuOpenFlag As Short = 0

	Public SerialCodeMD5 As String
	Public StateValue As Short

	Public lngOpenFormID As Long
	Public strBPPFilePath As String
	Public strBMPFilePath As String
	Public strBRFMFilePath As String
	Public strArrayWP() As String
	''' <summary>True under Mono, where some routines stand in for what its Windows Forms does otherwise than .NET's.</summary>
	Public ReadOnly RunningOnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

	''' <summary>
	''' Hands a web address or a document to the desktop's opener. Mono's Process.Start does not
	''' fall back to the opener (xdg-open) for them, so there it is started by name, with the
	''' backslashes of a Windows path turned round.
	''' </summary>
	Public Function ShellOpen(ByVal Target As String) As Process
		If Environment.OSVersion.Platform <> PlatformID.Unix Then Return Process.Start(Target)
		Return Process.Start("xdg-open", """" & Target.Replace("\"c, "/"c) & """")
	End Function

	''' <summary>
	''' Mono's DataGridView makes its generated columns anew whenever DataSource changes, where .NET
	''' keeps those that the new source also has. So that the headers, widths, formats and hidden
	''' columns set on a grid stay, each new column takes them on from the column it replaces.
	''' </summary>
	Public Sub KeepGridColumns(ByVal dgvGrid As DataGridView)
		Dim colReplaced As New Dictionary(Of String, DataGridViewColumn)
		AddHandler dgvGrid.ColumnRemoved, Sub(sender, e) colReplaced(e.Column.DataPropertyName) = e.Column
		AddHandler dgvGrid.ColumnAdded, Sub(sender, e)
											Dim colOld As DataGridViewColumn = Nothing
											If Not colReplaced.TryGetValue(e.Column.DataPropertyName, colOld) Then Exit Sub
											e.Column.HeaderText = colOld.HeaderText
											e.Column.Width = colOld.Width
											e.Column.DefaultCellStyle = colOld.DefaultCellStyle
											e.Column.Visible = colOld.Visible
										End Sub
	End Sub

End Module
