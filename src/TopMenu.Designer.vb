<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TopMenu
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
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TopMenu))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button_CustomerDataOpen = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCustomerDataCsv = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuComeRecordCsv = New System.Windows.Forms.ToolStripMenuItem
        Me.ChoufukurekodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MDBバックアップBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEstablish = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMdbFileSet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReg = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRegUser = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRegKey = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLicense = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSerial = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOther = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHome = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSoftware = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBPP = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBMP = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBRFM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBS = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBD = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSite = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuADB = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuIMN = New System.Windows.Forms.ToolStripMenuItem
        Me.DataGridView = New System.Windows.Forms.DataGridView
        Me.ShowAllButton = New System.Windows.Forms.Button
        Me.SearchLabel = New System.Windows.Forms.Label
        Me.SearchButton = New System.Windows.Forms.Button
        Me.SearchKey = New System.Windows.Forms.TextBox
        Me.SearchColumn = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button_BPP = New System.Windows.Forms.Button
        Me.Button_BMP = New System.Windows.Forms.Button
        Me.Button_BRFM = New System.Windows.Forms.Button
        Me.TopLabelVersion = New System.Windows.Forms.Label
        Me.mnuPLA = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuW3N = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 43)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ZALLALOR"
        '
        'Button_CustomerDataOpen
        '
        Me.Button_CustomerDataOpen.Location = New System.Drawing.Point(18, 100)
        Me.Button_CustomerDataOpen.Name = "Button_CustomerDataOpen"
        Me.Button_CustomerDataOpen.Size = New System.Drawing.Size(174, 26)
        Me.Button_CustomerDataOpen.TabIndex = 1
        Me.Button_CustomerDataOpen.Text = "顧客データ閲覧保守"
        Me.Button_CustomerDataOpen.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEstablish, Me.mnuReg, Me.mnuHelp, Me.mnuOther})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(993, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCustomerDataCsv, Me.mnuComeRecordCsv, Me.ChoufukurekodoToolStripMenuItem, Me.MDBバックアップBToolStripMenuItem, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(66, 20)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuCustomerDataCsv
        '
        Me.mnuCustomerDataCsv.Name = "mnuCustomerDataCsv"
        Me.mnuCustomerDataCsv.Size = New System.Drawing.Size(198, 22)
        Me.mnuCustomerDataCsv.Text = "顧客データCSV出力(&E)"
        '
        'mnuComeRecordCsv
        '
        Me.mnuComeRecordCsv.Name = "mnuComeRecordCsv"
        Me.mnuComeRecordCsv.Size = New System.Drawing.Size(198, 22)
        Me.mnuComeRecordCsv.Text = "利用履歴CSV出力(&G)"
        '
        'ChoufukurekodoToolStripMenuItem
        '
        Me.ChoufukurekodoToolStripMenuItem.Name = "ChoufukurekodoToolStripMenuItem"
        Me.ChoufukurekodoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ChoufukurekodoToolStripMenuItem.Text = "氏名重複レコード表示(&D))"
        Me.ChoufukurekodoToolStripMenuItem.Visible = False
        '
        'MDBバックアップBToolStripMenuItem
        '
        Me.MDBバックアップBToolStripMenuItem.Name = "MDBバックアップBToolStripMenuItem"
        Me.MDBバックアップBToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.MDBバックアップBToolStripMenuItem.Text = "MDBバックアップ(&B)"
        Me.MDBバックアップBToolStripMenuItem.Visible = False
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(198, 22)
        Me.mnuExit.Text = "終了(&X)"
        '
        'mnuEstablish
        '
        Me.mnuEstablish.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMdbFileSet})
        Me.mnuEstablish.Name = "mnuEstablish"
        Me.mnuEstablish.Size = New System.Drawing.Size(57, 20)
        Me.mnuEstablish.Text = "設定(&A)"
        '
        'mnuMdbFileSet
        '
        Me.mnuMdbFileSet.Name = "mnuMdbFileSet"
        Me.mnuMdbFileSet.Size = New System.Drawing.Size(170, 22)
        Me.mnuMdbFileSet.Text = "MDBファイル設定(&M)"
        '
        'mnuReg
        '
        Me.mnuReg.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRegUser, Me.mnuRegKey, Me.mnuLicense, Me.mnuSerial})
        Me.mnuReg.Name = "mnuReg"
        Me.mnuReg.Size = New System.Drawing.Size(57, 20)
        Me.mnuReg.Text = "登録(&R)"
        '
        'mnuRegUser
        '
        Me.mnuRegUser.Name = "mnuRegUser"
        Me.mnuRegUser.Size = New System.Drawing.Size(200, 22)
        Me.mnuRegUser.Text = "ユーザー情報(&U)"
        '
        'mnuRegKey
        '
        Me.mnuRegKey.Name = "mnuRegKey"
        Me.mnuRegKey.Size = New System.Drawing.Size(200, 22)
        Me.mnuRegKey.Text = "ライセンス(&L)"
        '
        'mnuLicense
        '
        Me.mnuLicense.Name = "mnuLicense"
        Me.mnuLicense.Size = New System.Drawing.Size(200, 22)
        Me.mnuLicense.Text = "ライセンスの取得について(&L)"
        Me.mnuLicense.Visible = False
        '
        'mnuSerial
        '
        Me.mnuSerial.Name = "mnuSerial"
        Me.mnuSerial.Size = New System.Drawing.Size(200, 22)
        Me.mnuSerial.Text = "シリアル番号発行手続(&S)"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpFile, Me.mnuVersion})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(62, 20)
        Me.mnuHelp.Text = "ヘルプ(&H)"
        '
        'mnuHelpFile
        '
        Me.mnuHelpFile.Name = "mnuHelpFile"
        Me.mnuHelpFile.Size = New System.Drawing.Size(155, 22)
        Me.mnuHelpFile.Text = "ヘルプファイル(&F)"
        '
        'mnuVersion
        '
        Me.mnuVersion.Name = "mnuVersion"
        Me.mnuVersion.Size = New System.Drawing.Size(155, 22)
        Me.mnuVersion.Text = "バージョン情報(&V)"
        '
        'mnuOther
        '
        Me.mnuOther.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHome, Me.mnuSoftware, Me.mnuSite})
        Me.mnuOther.Name = "mnuOther"
        Me.mnuOther.Size = New System.Drawing.Size(64, 20)
        Me.mnuOther.Text = "その他(&O)"
        '
        'mnuHome
        '
        Me.mnuHome.Name = "mnuHome"
        Me.mnuHome.Size = New System.Drawing.Size(193, 22)
        Me.mnuHome.Text = "サンプルソフト株式会社(&N)"
        '
        'mnuSoftware
        '
        Me.mnuSoftware.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBPP, Me.mnuBMP, Me.mnuBRFM, Me.mnuBS, Me.mnuBD})
        Me.mnuSoftware.Name = "mnuSoftware"
        Me.mnuSoftware.Size = New System.Drawing.Size(193, 22)
        Me.mnuSoftware.Text = "関連ソフトウェア(&P)"
        '
        'mnuBPP
        '
        Me.mnuBPP.Name = "mnuBPP"
        Me.mnuBPP.Size = New System.Drawing.Size(152, 22)
        Me.mnuBPP.Text = "BitplusPRO(&P)"
        '
        'mnuBMP
        '
        Me.mnuBMP.Name = "mnuBMP"
        Me.mnuBMP.Size = New System.Drawing.Size(152, 22)
        Me.mnuBMP.Text = "BitMailPRO(&M)"
        '
        'mnuBRFM
        '
        Me.mnuBRFM.Name = "mnuBRFM"
        Me.mnuBRFM.Size = New System.Drawing.Size(152, 22)
        Me.mnuBRFM.Text = "BitRFM(&R)"
        '
        'mnuBS
        '
        Me.mnuBS.Name = "mnuBS"
        Me.mnuBS.Size = New System.Drawing.Size(152, 22)
        Me.mnuBS.Text = "BitSearch(&S)"
        '
        'mnuBD
        '
        Me.mnuBD.Name = "mnuBD"
        Me.mnuBD.Size = New System.Drawing.Size(152, 22)
        Me.mnuBD.Text = "BitDelete(&D)"
        '
        'mnuSite
        '
        Me.mnuSite.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPLA, Me.mnuADB, Me.mnuIMN, Me.mnuW3N})
        Me.mnuSite.Name = "mnuSite"
        Me.mnuSite.Size = New System.Drawing.Size(193, 22)
        Me.mnuSite.Text = "関連サイト(&S)"
        '
        'mnuADB
        '
        Me.mnuADB.Name = "mnuADB"
        Me.mnuADB.Size = New System.Drawing.Size(240, 22)
        Me.mnuADB.Text = "Access-db.example(&A)"
        '
        'mnuIMN
        '
        Me.mnuIMN.Name = "mnuIMN"
        Me.mnuIMN.Size = New System.Drawing.Size(240, 22)
        Me.mnuIMN.Text = "インターネットマーケティングニュース(&I)"
        '
        'DataGridView
        '
        Me.DataGridView.AllowUserToAddRows = False
        Me.DataGridView.AllowUserToDeleteRows = False
        Me.DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView.Location = New System.Drawing.Point(12, 165)
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.ReadOnly = True
        Me.DataGridView.RowTemplate.Height = 21
        Me.DataGridView.Size = New System.Drawing.Size(670, 240)
        Me.DataGridView.TabIndex = 3
        '
        'ShowAllButton
        '
        Me.ShowAllButton.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ShowAllButton.Location = New System.Drawing.Point(615, 104)
        Me.ShowAllButton.Name = "ShowAllButton"
        Me.ShowAllButton.Size = New System.Drawing.Size(54, 23)
        Me.ShowAllButton.TabIndex = 29
        Me.ShowAllButton.Text = "全表示"
        Me.ShowAllButton.UseVisualStyleBackColor = True
        '
        'SearchLabel
        '
        Me.SearchLabel.AutoSize = True
        Me.SearchLabel.Location = New System.Drawing.Point(227, 110)
        Me.SearchLabel.Name = "SearchLabel"
        Me.SearchLabel.Size = New System.Drawing.Size(53, 12)
        Me.SearchLabel.TabIndex = 28
        Me.SearchLabel.Text = "検索項目"
        '
        'SearchButton
        '
        Me.SearchButton.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SearchButton.Location = New System.Drawing.Point(567, 104)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(42, 23)
        Me.SearchButton.TabIndex = 27
        Me.SearchButton.Text = "検索"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'SearchKey
        '
        Me.SearchKey.Location = New System.Drawing.Point(396, 107)
        Me.SearchKey.Name = "SearchKey"
        Me.SearchKey.Size = New System.Drawing.Size(165, 19)
        Me.SearchKey.TabIndex = 26
        '
        'SearchColumn
        '
        Me.SearchColumn.FormattingEnabled = True
        Me.SearchColumn.Location = New System.Drawing.Point(286, 106)
        Me.SearchColumn.MaxDropDownItems = 30
        Me.SearchColumn.Name = "SearchColumn"
        Me.SearchColumn.Size = New System.Drawing.Size(104, 20)
        Me.SearchColumn.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(215, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(221, 16)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "レストラン顧客管理用データベース"
        '
        'Button_BPP
        '
        Me.Button_BPP.Location = New System.Drawing.Point(707, 104)
        Me.Button_BPP.Name = "Button_BPP"
        Me.Button_BPP.Size = New System.Drawing.Size(83, 23)
        Me.Button_BPP.TabIndex = 31
        Me.Button_BPP.Text = "メール取込"
        Me.Button_BPP.UseVisualStyleBackColor = True
        '
        'Button_BMP
        '
        Me.Button_BMP.Location = New System.Drawing.Point(796, 104)
        Me.Button_BMP.Name = "Button_BMP"
        Me.Button_BMP.Size = New System.Drawing.Size(83, 23)
        Me.Button_BMP.TabIndex = 32
        Me.Button_BMP.Text = "メール送信"
        Me.Button_BMP.UseVisualStyleBackColor = True
        '
        'Button_BRFM
        '
        Me.Button_BRFM.Location = New System.Drawing.Point(885, 104)
        Me.Button_BRFM.Name = "Button_BRFM"
        Me.Button_BRFM.Size = New System.Drawing.Size(83, 23)
        Me.Button_BRFM.TabIndex = 33
        Me.Button_BRFM.Text = "RFM分析"
        Me.Button_BRFM.UseVisualStyleBackColor = True
        '
        'TopLabelVersion
        '
        Me.TopLabelVersion.AutoSize = True
        Me.TopLabelVersion.Location = New System.Drawing.Point(455, 62)
        Me.TopLabelVersion.Name = "TopLabelVersion"
        Me.TopLabelVersion.Size = New System.Drawing.Size(44, 12)
        Me.TopLabelVersion.TabIndex = 35
        Me.TopLabelVersion.Text = "Version"
        '
        'mnuPLA
        '
        Me.mnuPLA.Name = "mnuPLA"
        Me.mnuPLA.Size = New System.Drawing.Size(240, 22)
        Me.mnuPLA.Text = "ZALLALOR(&P)"
        '
        'mnuW3N
        '
        Me.mnuW3N.Name = "mnuW3N"
        Me.mnuW3N.Size = New System.Drawing.Size(240, 22)
        Me.mnuW3N.Text = "W3N(&W)"
        '
        'TopMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(993, 507)
        Me.Controls.Add(Me.TopLabelVersion)
        Me.Controls.Add(Me.Button_BRFM)
        Me.Controls.Add(Me.Button_BMP)
        Me.Controls.Add(Me.Button_BPP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ShowAllButton)
        Me.Controls.Add(Me.SearchLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.SearchKey)
        Me.Controls.Add(Me.SearchColumn)
        Me.Controls.Add(Me.DataGridView)
        Me.Controls.Add(Me.Button_CustomerDataOpen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "TopMenu"
        Me.Text = "ZALLALOR"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_CustomerDataOpen As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEstablish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRegUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRegKey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSoftware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuADB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIMN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBPP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBMP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBRFM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMdbFileSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ShowAllButton As System.Windows.Forms.Button
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents SearchKey As System.Windows.Forms.TextBox
    Friend WithEvents SearchColumn As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mnuCustomerDataCsv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuComeRecordCsv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChoufukurekodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MDBバックアップBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_BPP As System.Windows.Forms.Button
    Friend WithEvents Button_BMP As System.Windows.Forms.Button
    Friend WithEvents Button_BRFM As System.Windows.Forms.Button
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSerial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopLabelVersion As System.Windows.Forms.Label
    Friend WithEvents mnuPLA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuW3N As System.Windows.Forms.ToolStripMenuItem

End Class
