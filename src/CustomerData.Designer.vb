Partial Class CustomerData
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomerData))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.PanelHeader = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.WeddingYear = New System.Windows.Forms.TextBox
        Me.BirthYear = New System.Windows.Forms.TextBox
        Me.btnListOpen4 = New System.Windows.Forms.Button
        Me.btnListOpen3 = New System.Windows.Forms.Button
        Me.btnListOpen2 = New System.Windows.Forms.Button
        Me.btnListOpen1 = New System.Windows.Forms.Button
        Me.WeddingDay = New System.Windows.Forms.ComboBox
        Me.WeddingMonth = New System.Windows.Forms.ComboBox
        Me.Birthday = New System.Windows.Forms.ComboBox
        Me.BirthMonth = New System.Windows.Forms.ComboBox
        Me.Sex = New System.Windows.Forms.ComboBox
        Me.ContactPlace = New System.Windows.Forms.ComboBox
        Me.ContactMethod = New System.Windows.Forms.ComboBox
        Me.Label_ContactPlace = New System.Windows.Forms.Label
        Me.Label_ContactMethod = New System.Windows.Forms.Label
        Me.EmailReception = New System.Windows.Forms.ComboBox
        Me.Label_EmailReception = New System.Windows.Forms.Label
        Me.Rank = New System.Windows.Forms.ComboBox
        Me.RFMvalue = New System.Windows.Forms.TextBox
        Me.Label_RFMvalue = New System.Windows.Forms.Label
        Me.Label_Rank = New System.Windows.Forms.Label
        Me.SalesStaff = New System.Windows.Forms.ComboBox
        Me.Label_SalesStaff = New System.Windows.Forms.Label
        Me.OtherMemo = New System.Windows.Forms.RichTextBox
        Me.HatefulFood = New System.Windows.Forms.RichTextBox
        Me.FavoriteFood = New System.Windows.Forms.RichTextBox
        Me.HatefulDrink = New System.Windows.Forms.RichTextBox
        Me.FavoriteDrink = New System.Windows.Forms.RichTextBox
        Me.Label_OtherMemo = New System.Windows.Forms.Label
        Me.Label_HatefulFood = New System.Windows.Forms.Label
        Me.Label_FavoriteFood = New System.Windows.Forms.Label
        Me.Label_HatefulDrink = New System.Windows.Forms.Label
        Me.Label_FavoriteDrink = New System.Windows.Forms.Label
        Me.Introducer = New System.Windows.Forms.TextBox
        Me.CoFax = New System.Windows.Forms.TextBox
        Me.CoExtension = New System.Windows.Forms.TextBox
        Me.Label_Introducer = New System.Windows.Forms.Label
        Me.Label_CoFax = New System.Windows.Forms.Label
        Me.Label_CoExtension = New System.Windows.Forms.Label
        Me.CoTel = New System.Windows.Forms.TextBox
        Me.CoBuilding = New System.Windows.Forms.TextBox
        Me.CoAddress = New System.Windows.Forms.TextBox
        Me.CoZipcode = New System.Windows.Forms.TextBox
        Me.CoTitle = New System.Windows.Forms.TextBox
        Me.CoDivision = New System.Windows.Forms.TextBox
        Me.CoName = New System.Windows.Forms.TextBox
        Me.Label_CoTel = New System.Windows.Forms.Label
        Me.Label_CoBuilding = New System.Windows.Forms.Label
        Me.Label_CoAddress = New System.Windows.Forms.Label
        Me.Label_CoZipcode = New System.Windows.Forms.Label
        Me.Label_CoTitle = New System.Windows.Forms.Label
        Me.Label_CoDivision = New System.Windows.Forms.Label
        Me.Label_CoName = New System.Windows.Forms.Label
        Me.Fax = New System.Windows.Forms.TextBox
        Me.MobileTel = New System.Windows.Forms.TextBox
        Me.Tel = New System.Windows.Forms.TextBox
        Me.Label_Fax = New System.Windows.Forms.Label
        Me.Label_MobileTel = New System.Windows.Forms.Label
        Me.Label_Tel = New System.Windows.Forms.Label
        Me.Building = New System.Windows.Forms.TextBox
        Me.Address = New System.Windows.Forms.TextBox
        Me.Zipcode = New System.Windows.Forms.TextBox
        Me.Label_Building = New System.Windows.Forms.Label
        Me.Label_Address = New System.Windows.Forms.Label
        Me.Label_Zipcode = New System.Windows.Forms.Label
        Me.Label_WeddingDay = New System.Windows.Forms.Label
        Me.Label_Birthday = New System.Windows.Forms.Label
        Me.Label_UpdateDate = New System.Windows.Forms.Label
        Me.UpdateDate = New System.Windows.Forms.DateTimePicker
        Me.MailAddress3 = New System.Windows.Forms.TextBox
        Me.MailAddress2 = New System.Windows.Forms.TextBox
        Me.MailAddress1 = New System.Windows.Forms.TextBox
        Me.Label_MailAddress3 = New System.Windows.Forms.Label
        Me.Label_MailAddress2 = New System.Windows.Forms.Label
        Me.Label_MailAddress1 = New System.Windows.Forms.Label
        Me.Label_Sex = New System.Windows.Forms.Label
        Me.SendException = New System.Windows.Forms.CheckBox
        Me.SendTest = New System.Windows.Forms.CheckBox
        Me.Label_ID = New System.Windows.Forms.Label
        Me.ID = New System.Windows.Forms.TextBox
        Me.RegDate = New System.Windows.Forms.DateTimePicker
        Me.Label_RegDate = New System.Windows.Forms.Label
        Me.SendCheck = New System.Windows.Forms.CheckBox
        Me.Furigana = New System.Windows.Forms.TextBox
        Me.Label_Furigana = New System.Windows.Forms.Label
        Me.CustomerName = New System.Windows.Forms.TextBox
        Me.Label_CustomerName = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
        Me.編集EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.その他ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMaster = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStaff = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRank = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMailReceive = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuContactMethod = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuContactPlace = New System.Windows.Forms.ToolStripMenuItem
        Me.RecordSelector = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTotalPrice = New System.Windows.Forms.TextBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnNavLast = New System.Windows.Forms.Button
        Me.btnNavNext = New System.Windows.Forms.Button
        Me.lblNavLocation = New System.Windows.Forms.Label
        Me.btnNavPrev = New System.Windows.Forms.Button
        Me.btnNavFirst = New System.Windows.Forms.Button
        Me.Label_Record = New System.Windows.Forms.Label
        Me.PanelDetail = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.DataGridView1 = New LedgerGrid
        Me.DataGridView2 = New LedgerGrid
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.mnuHelpFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.btnClose = New System.Windows.Forms.Button
        Me.CustomerDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PanelHeader.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.RecordSelector.SuspendLayout()
        Me.PanelDetail.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CustomerDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelHeader
        '
        Me.PanelHeader.Controls.Add(Me.Label2)
        Me.PanelHeader.Controls.Add(Me.WeddingYear)
        Me.PanelHeader.Controls.Add(Me.BirthYear)
        Me.PanelHeader.Controls.Add(Me.btnListOpen4)
        Me.PanelHeader.Controls.Add(Me.btnListOpen3)
        Me.PanelHeader.Controls.Add(Me.btnListOpen2)
        Me.PanelHeader.Controls.Add(Me.btnListOpen1)
        Me.PanelHeader.Controls.Add(Me.WeddingDay)
        Me.PanelHeader.Controls.Add(Me.WeddingMonth)
        Me.PanelHeader.Controls.Add(Me.Birthday)
        Me.PanelHeader.Controls.Add(Me.BirthMonth)
        Me.PanelHeader.Controls.Add(Me.Sex)
        Me.PanelHeader.Controls.Add(Me.ContactPlace)
        Me.PanelHeader.Controls.Add(Me.ContactMethod)
        Me.PanelHeader.Controls.Add(Me.Label_ContactPlace)
        Me.PanelHeader.Controls.Add(Me.Label_ContactMethod)
        Me.PanelHeader.Controls.Add(Me.EmailReception)
        Me.PanelHeader.Controls.Add(Me.Label_EmailReception)
        Me.PanelHeader.Controls.Add(Me.Rank)
        Me.PanelHeader.Controls.Add(Me.RFMvalue)
        Me.PanelHeader.Controls.Add(Me.Label_RFMvalue)
        Me.PanelHeader.Controls.Add(Me.Label_Rank)
        Me.PanelHeader.Controls.Add(Me.SalesStaff)
        Me.PanelHeader.Controls.Add(Me.Label_SalesStaff)
        Me.PanelHeader.Controls.Add(Me.OtherMemo)
        Me.PanelHeader.Controls.Add(Me.HatefulFood)
        Me.PanelHeader.Controls.Add(Me.FavoriteFood)
        Me.PanelHeader.Controls.Add(Me.HatefulDrink)
        Me.PanelHeader.Controls.Add(Me.FavoriteDrink)
        Me.PanelHeader.Controls.Add(Me.Label_OtherMemo)
        Me.PanelHeader.Controls.Add(Me.Label_HatefulFood)
        Me.PanelHeader.Controls.Add(Me.Label_FavoriteFood)
        Me.PanelHeader.Controls.Add(Me.Label_HatefulDrink)
        Me.PanelHeader.Controls.Add(Me.Label_FavoriteDrink)
        Me.PanelHeader.Controls.Add(Me.Introducer)
        Me.PanelHeader.Controls.Add(Me.CoFax)
        Me.PanelHeader.Controls.Add(Me.CoExtension)
        Me.PanelHeader.Controls.Add(Me.Label_Introducer)
        Me.PanelHeader.Controls.Add(Me.Label_CoFax)
        Me.PanelHeader.Controls.Add(Me.Label_CoExtension)
        Me.PanelHeader.Controls.Add(Me.CoTel)
        Me.PanelHeader.Controls.Add(Me.CoBuilding)
        Me.PanelHeader.Controls.Add(Me.CoAddress)
        Me.PanelHeader.Controls.Add(Me.CoZipcode)
        Me.PanelHeader.Controls.Add(Me.CoTitle)
        Me.PanelHeader.Controls.Add(Me.CoDivision)
        Me.PanelHeader.Controls.Add(Me.CoName)
        Me.PanelHeader.Controls.Add(Me.Label_CoTel)
        Me.PanelHeader.Controls.Add(Me.Label_CoBuilding)
        Me.PanelHeader.Controls.Add(Me.Label_CoAddress)
        Me.PanelHeader.Controls.Add(Me.Label_CoZipcode)
        Me.PanelHeader.Controls.Add(Me.Label_CoTitle)
        Me.PanelHeader.Controls.Add(Me.Label_CoDivision)
        Me.PanelHeader.Controls.Add(Me.Label_CoName)
        Me.PanelHeader.Controls.Add(Me.Fax)
        Me.PanelHeader.Controls.Add(Me.MobileTel)
        Me.PanelHeader.Controls.Add(Me.Tel)
        Me.PanelHeader.Controls.Add(Me.Label_Fax)
        Me.PanelHeader.Controls.Add(Me.Label_MobileTel)
        Me.PanelHeader.Controls.Add(Me.Label_Tel)
        Me.PanelHeader.Controls.Add(Me.Building)
        Me.PanelHeader.Controls.Add(Me.Address)
        Me.PanelHeader.Controls.Add(Me.Zipcode)
        Me.PanelHeader.Controls.Add(Me.Label_Building)
        Me.PanelHeader.Controls.Add(Me.Label_Address)
        Me.PanelHeader.Controls.Add(Me.Label_Zipcode)
        Me.PanelHeader.Controls.Add(Me.Label_WeddingDay)
        Me.PanelHeader.Controls.Add(Me.Label_Birthday)
        Me.PanelHeader.Controls.Add(Me.Label_UpdateDate)
        Me.PanelHeader.Controls.Add(Me.UpdateDate)
        Me.PanelHeader.Controls.Add(Me.MailAddress3)
        Me.PanelHeader.Controls.Add(Me.MailAddress2)
        Me.PanelHeader.Controls.Add(Me.MailAddress1)
        Me.PanelHeader.Controls.Add(Me.Label_MailAddress3)
        Me.PanelHeader.Controls.Add(Me.Label_MailAddress2)
        Me.PanelHeader.Controls.Add(Me.Label_MailAddress1)
        Me.PanelHeader.Controls.Add(Me.Label_Sex)
        Me.PanelHeader.Controls.Add(Me.SendException)
        Me.PanelHeader.Controls.Add(Me.SendTest)
        Me.PanelHeader.Controls.Add(Me.Label_ID)
        Me.PanelHeader.Controls.Add(Me.ID)
        Me.PanelHeader.Controls.Add(Me.RegDate)
        Me.PanelHeader.Controls.Add(Me.Label_RegDate)
        Me.PanelHeader.Controls.Add(Me.SendCheck)
        Me.PanelHeader.Controls.Add(Me.Furigana)
        Me.PanelHeader.Controls.Add(Me.Label_Furigana)
        Me.PanelHeader.Controls.Add(Me.CustomerName)
        Me.PanelHeader.Controls.Add(Me.Label_CustomerName)
        Me.PanelHeader.Controls.Add(Me.MenuStrip1)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 0)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(1012, 421)
        Me.PanelHeader.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Location = New System.Drawing.Point(647, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 11)
        Me.Label2.TabIndex = 104
        Me.Label2.Text = "(最終利用日)"
        '
        'WeddingYear
        '
        Me.WeddingYear.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.WeddingYear.Location = New System.Drawing.Point(100, 243)
        Me.WeddingYear.Name = "WeddingYear"
        Me.WeddingYear.Size = New System.Drawing.Size(35, 19)
        Me.WeddingYear.TabIndex = 19
        '
        'BirthYear
        '
        Me.BirthYear.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.BirthYear.Location = New System.Drawing.Point(100, 215)
        Me.BirthYear.Name = "BirthYear"
        Me.BirthYear.Size = New System.Drawing.Size(35, 19)
        Me.BirthYear.TabIndex = 16
        '
        'btnListOpen4
        '
        Me.btnListOpen4.Location = New System.Drawing.Point(835, 240)
        Me.btnListOpen4.Name = "btnListOpen4"
        Me.btnListOpen4.Size = New System.Drawing.Size(42, 22)
        Me.btnListOpen4.TabIndex = 42
        Me.btnListOpen4.Text = "一覧"
        Me.btnListOpen4.UseVisualStyleBackColor = True
        '
        'btnListOpen3
        '
        Me.btnListOpen3.Location = New System.Drawing.Point(835, 106)
        Me.btnListOpen3.Name = "btnListOpen3"
        Me.btnListOpen3.Size = New System.Drawing.Size(42, 22)
        Me.btnListOpen3.TabIndex = 38
        Me.btnListOpen3.Text = "一覧"
        Me.btnListOpen3.UseVisualStyleBackColor = True
        '
        'btnListOpen2
        '
        Me.btnListOpen2.Location = New System.Drawing.Point(959, 240)
        Me.btnListOpen2.Name = "btnListOpen2"
        Me.btnListOpen2.Size = New System.Drawing.Size(42, 22)
        Me.btnListOpen2.TabIndex = 44
        Me.btnListOpen2.Text = "一覧"
        Me.btnListOpen2.UseVisualStyleBackColor = True
        '
        'btnListOpen1
        '
        Me.btnListOpen1.Location = New System.Drawing.Point(958, 107)
        Me.btnListOpen1.Name = "btnListOpen1"
        Me.btnListOpen1.Size = New System.Drawing.Size(42, 22)
        Me.btnListOpen1.TabIndex = 40
        Me.btnListOpen1.Text = "一覧"
        Me.btnListOpen1.UseVisualStyleBackColor = True
        '
        'WeddingDay
        '
        Me.WeddingDay.FormattingEnabled = True
        Me.WeddingDay.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.WeddingDay.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.WeddingDay.Location = New System.Drawing.Point(186, 242)
        Me.WeddingDay.Name = "WeddingDay"
        Me.WeddingDay.Size = New System.Drawing.Size(42, 20)
        Me.WeddingDay.TabIndex = 21
        '
        'WeddingMonth
        '
        Me.WeddingMonth.FormattingEnabled = True
        Me.WeddingMonth.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.WeddingMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.WeddingMonth.Location = New System.Drawing.Point(141, 242)
        Me.WeddingMonth.Name = "WeddingMonth"
        Me.WeddingMonth.Size = New System.Drawing.Size(39, 20)
        Me.WeddingMonth.TabIndex = 20
        '
        'Birthday
        '
        Me.Birthday.FormattingEnabled = True
        Me.Birthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Birthday.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.Birthday.Location = New System.Drawing.Point(186, 215)
        Me.Birthday.Name = "Birthday"
        Me.Birthday.Size = New System.Drawing.Size(42, 20)
        Me.Birthday.TabIndex = 18
        '
        'BirthMonth
        '
        Me.BirthMonth.FormattingEnabled = True
        Me.BirthMonth.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.BirthMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.BirthMonth.Location = New System.Drawing.Point(141, 215)
        Me.BirthMonth.Name = "BirthMonth"
        Me.BirthMonth.Size = New System.Drawing.Size(39, 20)
        Me.BirthMonth.TabIndex = 17
        '
        'Sex
        '
        Me.Sex.FormattingEnabled = True
        Me.Sex.Items.AddRange(New Object() {"男性", "女性", "不明"})
        Me.Sex.Location = New System.Drawing.Point(434, 104)
        Me.Sex.Name = "Sex"
        Me.Sex.Size = New System.Drawing.Size(48, 20)
        Me.Sex.TabIndex = 12
        '
        'ContactPlace
        '
        Me.ContactPlace.FormattingEnabled = True
        Me.ContactPlace.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ContactPlace.Location = New System.Drawing.Point(830, 68)
        Me.ContactPlace.Name = "ContactPlace"
        Me.ContactPlace.Size = New System.Drawing.Size(121, 20)
        Me.ContactPlace.TabIndex = 10
        '
        'ContactMethod
        '
        Me.ContactMethod.FormattingEnabled = True
        Me.ContactMethod.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ContactMethod.Location = New System.Drawing.Point(582, 72)
        Me.ContactMethod.Name = "ContactMethod"
        Me.ContactMethod.Size = New System.Drawing.Size(121, 20)
        Me.ContactMethod.TabIndex = 9
        '
        'Label_ContactPlace
        '
        Me.Label_ContactPlace.AutoSize = True
        Me.Label_ContactPlace.Location = New System.Drawing.Point(756, 71)
        Me.Label_ContactPlace.Name = "Label_ContactPlace"
        Me.Label_ContactPlace.Size = New System.Drawing.Size(41, 12)
        Me.Label_ContactPlace.TabIndex = 88
        Me.Label_ContactPlace.Text = "連絡先"
        '
        'Label_ContactMethod
        '
        Me.Label_ContactMethod.AutoSize = True
        Me.Label_ContactMethod.Location = New System.Drawing.Point(516, 75)
        Me.Label_ContactMethod.Name = "Label_ContactMethod"
        Me.Label_ContactMethod.Size = New System.Drawing.Size(53, 12)
        Me.Label_ContactMethod.TabIndex = 87
        Me.Label_ContactMethod.Text = "連絡方法"
        '
        'EmailReception
        '
        Me.EmailReception.FormattingEnabled = True
        Me.EmailReception.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.EmailReception.Location = New System.Drawing.Point(347, 69)
        Me.EmailReception.Name = "EmailReception"
        Me.EmailReception.Size = New System.Drawing.Size(135, 20)
        Me.EmailReception.TabIndex = 8
        '
        'Label_EmailReception
        '
        Me.Label_EmailReception.AutoSize = True
        Me.Label_EmailReception.Location = New System.Drawing.Point(284, 72)
        Me.Label_EmailReception.Name = "Label_EmailReception"
        Me.Label_EmailReception.Size = New System.Drawing.Size(57, 12)
        Me.Label_EmailReception.TabIndex = 85
        Me.Label_EmailReception.Text = "メール受信"
        '
        'Rank
        '
        Me.Rank.FormattingEnabled = True
        Me.Rank.Location = New System.Drawing.Point(100, 68)
        Me.Rank.Name = "Rank"
        Me.Rank.Size = New System.Drawing.Size(48, 20)
        Me.Rank.TabIndex = 6
        '
        'RFMvalue
        '
        Me.RFMvalue.Location = New System.Drawing.Point(218, 68)
        Me.RFMvalue.Name = "RFMvalue"
        Me.RFMvalue.Size = New System.Drawing.Size(30, 19)
        Me.RFMvalue.TabIndex = 7
        '
        'Label_RFMvalue
        '
        Me.Label_RFMvalue.AutoSize = True
        Me.Label_RFMvalue.Location = New System.Drawing.Point(165, 71)
        Me.Label_RFMvalue.Name = "Label_RFMvalue"
        Me.Label_RFMvalue.Size = New System.Drawing.Size(41, 12)
        Me.Label_RFMvalue.TabIndex = 82
        Me.Label_RFMvalue.Text = "RFM値"
        '
        'Label_Rank
        '
        Me.Label_Rank.AutoSize = True
        Me.Label_Rank.Location = New System.Drawing.Point(25, 71)
        Me.Label_Rank.Name = "Label_Rank"
        Me.Label_Rank.Size = New System.Drawing.Size(30, 12)
        Me.Label_Rank.TabIndex = 81
        Me.Label_Rank.Text = "ランク"
        '
        'SalesStaff
        '
        Me.SalesStaff.FormattingEnabled = True
        Me.SalesStaff.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.SalesStaff.Location = New System.Drawing.Point(907, 37)
        Me.SalesStaff.Name = "SalesStaff"
        Me.SalesStaff.Size = New System.Drawing.Size(93, 20)
        Me.SalesStaff.TabIndex = 5
        '
        'Label_SalesStaff
        '
        Me.Label_SalesStaff.AutoSize = True
        Me.Label_SalesStaff.Location = New System.Drawing.Point(836, 41)
        Me.Label_SalesStaff.Name = "Label_SalesStaff"
        Me.Label_SalesStaff.Size = New System.Drawing.Size(65, 12)
        Me.Label_SalesStaff.TabIndex = 79
        Me.Label_SalesStaff.Text = "営業担当者"
        '
        'OtherMemo
        '
        Me.OtherMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.OtherMemo.Location = New System.Drawing.Point(758, 375)
        Me.OtherMemo.Name = "OtherMemo"
        Me.OtherMemo.Size = New System.Drawing.Size(243, 41)
        Me.OtherMemo.TabIndex = 46
        Me.OtherMemo.Text = ""
        '
        'HatefulFood
        '
        Me.HatefulFood.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.HatefulFood.Location = New System.Drawing.Point(763, 265)
        Me.HatefulFood.Name = "HatefulFood"
        Me.HatefulFood.Size = New System.Drawing.Size(117, 90)
        Me.HatefulFood.TabIndex = 43
        Me.HatefulFood.Text = ""
        '
        'FavoriteFood
        '
        Me.FavoriteFood.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FavoriteFood.Location = New System.Drawing.Point(763, 135)
        Me.FavoriteFood.Name = "FavoriteFood"
        Me.FavoriteFood.Size = New System.Drawing.Size(114, 90)
        Me.FavoriteFood.TabIndex = 39
        Me.FavoriteFood.Text = ""
        '
        'HatefulDrink
        '
        Me.HatefulDrink.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.HatefulDrink.Location = New System.Drawing.Point(886, 265)
        Me.HatefulDrink.Name = "HatefulDrink"
        Me.HatefulDrink.Size = New System.Drawing.Size(114, 90)
        Me.HatefulDrink.TabIndex = 45
        Me.HatefulDrink.Text = ""
        '
        'FavoriteDrink
        '
        Me.FavoriteDrink.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FavoriteDrink.Location = New System.Drawing.Point(886, 135)
        Me.FavoriteDrink.Name = "FavoriteDrink"
        Me.FavoriteDrink.Size = New System.Drawing.Size(114, 90)
        Me.FavoriteDrink.TabIndex = 41
        Me.FavoriteDrink.Text = ""
        '
        'Label_OtherMemo
        '
        Me.Label_OtherMemo.AutoSize = True
        Me.Label_OtherMemo.Location = New System.Drawing.Point(756, 360)
        Me.Label_OtherMemo.Name = "Label_OtherMemo"
        Me.Label_OtherMemo.Size = New System.Drawing.Size(22, 12)
        Me.Label_OtherMemo.TabIndex = 68
        Me.Label_OtherMemo.Text = "メモ"
        '
        'Label_HatefulFood
        '
        Me.Label_HatefulFood.AutoSize = True
        Me.Label_HatefulFood.Location = New System.Drawing.Point(761, 245)
        Me.Label_HatefulFood.Name = "Label_HatefulFood"
        Me.Label_HatefulFood.Size = New System.Drawing.Size(71, 12)
        Me.Label_HatefulFood.TabIndex = 67
        Me.Label_HatefulFood.Text = "嫌いな食べ物"
        '
        'Label_FavoriteFood
        '
        Me.Label_FavoriteFood.AutoSize = True
        Me.Label_FavoriteFood.Location = New System.Drawing.Point(761, 111)
        Me.Label_FavoriteFood.Name = "Label_FavoriteFood"
        Me.Label_FavoriteFood.Size = New System.Drawing.Size(70, 12)
        Me.Label_FavoriteFood.TabIndex = 66
        Me.Label_FavoriteFood.Text = "好きな食べ物"
        '
        'Label_HatefulDrink
        '
        Me.Label_HatefulDrink.AutoSize = True
        Me.Label_HatefulDrink.Location = New System.Drawing.Point(884, 245)
        Me.Label_HatefulDrink.Name = "Label_HatefulDrink"
        Me.Label_HatefulDrink.Size = New System.Drawing.Size(72, 12)
        Me.Label_HatefulDrink.TabIndex = 65
        Me.Label_HatefulDrink.Text = "嫌いな飲み物"
        '
        'Label_FavoriteDrink
        '
        Me.Label_FavoriteDrink.AutoSize = True
        Me.Label_FavoriteDrink.Location = New System.Drawing.Point(884, 112)
        Me.Label_FavoriteDrink.Name = "Label_FavoriteDrink"
        Me.Label_FavoriteDrink.Size = New System.Drawing.Size(71, 12)
        Me.Label_FavoriteDrink.TabIndex = 64
        Me.Label_FavoriteDrink.Text = "好きな飲み物"
        '
        'Introducer
        '
        Me.Introducer.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Introducer.Location = New System.Drawing.Point(470, 367)
        Me.Introducer.Name = "Introducer"
        Me.Introducer.Size = New System.Drawing.Size(113, 19)
        Me.Introducer.TabIndex = 37
        '
        'CoFax
        '
        Me.CoFax.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.CoFax.Location = New System.Drawing.Point(470, 318)
        Me.CoFax.Name = "CoFax"
        Me.CoFax.Size = New System.Drawing.Size(90, 19)
        Me.CoFax.TabIndex = 36
        '
        'CoExtension
        '
        Me.CoExtension.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.CoExtension.Location = New System.Drawing.Point(641, 293)
        Me.CoExtension.Name = "CoExtension"
        Me.CoExtension.Size = New System.Drawing.Size(39, 19)
        Me.CoExtension.TabIndex = 35
        '
        'Label_Introducer
        '
        Me.Label_Introducer.AutoSize = True
        Me.Label_Introducer.Location = New System.Drawing.Point(388, 370)
        Me.Label_Introducer.Name = "Label_Introducer"
        Me.Label_Introducer.Size = New System.Drawing.Size(41, 12)
        Me.Label_Introducer.TabIndex = 60
        Me.Label_Introducer.Text = "紹介者"
        '
        'Label_CoFax
        '
        Me.Label_CoFax.AutoSize = True
        Me.Label_CoFax.Location = New System.Drawing.Point(388, 321)
        Me.Label_CoFax.Name = "Label_CoFax"
        Me.Label_CoFax.Size = New System.Drawing.Size(76, 12)
        Me.Label_CoFax.TabIndex = 59
        Me.Label_CoFax.Text = "会社ファクシミリ"
        '
        'Label_CoExtension
        '
        Me.Label_CoExtension.AutoSize = True
        Me.Label_CoExtension.Location = New System.Drawing.Point(582, 296)
        Me.Label_CoExtension.Name = "Label_CoExtension"
        Me.Label_CoExtension.Size = New System.Drawing.Size(53, 12)
        Me.Label_CoExtension.TabIndex = 58
        Me.Label_CoExtension.Text = "内線番号"
        '
        'CoTel
        '
        Me.CoTel.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.CoTel.Location = New System.Drawing.Point(470, 293)
        Me.CoTel.Name = "CoTel"
        Me.CoTel.Size = New System.Drawing.Size(90, 19)
        Me.CoTel.TabIndex = 34
        '
        'CoBuilding
        '
        Me.CoBuilding.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.CoBuilding.Location = New System.Drawing.Point(470, 268)
        Me.CoBuilding.Name = "CoBuilding"
        Me.CoBuilding.Size = New System.Drawing.Size(272, 19)
        Me.CoBuilding.TabIndex = 33
        '
        'CoAddress
        '
        Me.CoAddress.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.CoAddress.Location = New System.Drawing.Point(470, 245)
        Me.CoAddress.Name = "CoAddress"
        Me.CoAddress.Size = New System.Drawing.Size(272, 19)
        Me.CoAddress.TabIndex = 32
        '
        'CoZipcode
        '
        Me.CoZipcode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.CoZipcode.Location = New System.Drawing.Point(470, 215)
        Me.CoZipcode.Name = "CoZipcode"
        Me.CoZipcode.Size = New System.Drawing.Size(64, 19)
        Me.CoZipcode.TabIndex = 31
        '
        'CoTitle
        '
        Me.CoTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.CoTitle.Location = New System.Drawing.Point(468, 191)
        Me.CoTitle.Name = "CoTitle"
        Me.CoTitle.Size = New System.Drawing.Size(272, 19)
        Me.CoTitle.TabIndex = 30
        '
        'CoDivision
        '
        Me.CoDivision.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.CoDivision.Location = New System.Drawing.Point(468, 166)
        Me.CoDivision.Name = "CoDivision"
        Me.CoDivision.Size = New System.Drawing.Size(272, 19)
        Me.CoDivision.TabIndex = 29
        '
        'CoName
        '
        Me.CoName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.CoName.Location = New System.Drawing.Point(468, 140)
        Me.CoName.Name = "CoName"
        Me.CoName.Size = New System.Drawing.Size(272, 19)
        Me.CoName.TabIndex = 28
        '
        'Label_CoTel
        '
        Me.Label_CoTel.AutoSize = True
        Me.Label_CoTel.Location = New System.Drawing.Point(388, 296)
        Me.Label_CoTel.Name = "Label_CoTel"
        Me.Label_CoTel.Size = New System.Drawing.Size(53, 12)
        Me.Label_CoTel.TabIndex = 50
        Me.Label_CoTel.Text = "会社電話"
        '
        'Label_CoBuilding
        '
        Me.Label_CoBuilding.AutoSize = True
        Me.Label_CoBuilding.Location = New System.Drawing.Point(388, 268)
        Me.Label_CoBuilding.Name = "Label_CoBuilding"
        Me.Label_CoBuilding.Size = New System.Drawing.Size(65, 12)
        Me.Label_CoBuilding.TabIndex = 49
        Me.Label_CoBuilding.Text = "会社建物名"
        '
        'Label_CoAddress
        '
        Me.Label_CoAddress.AutoSize = True
        Me.Label_CoAddress.Location = New System.Drawing.Point(388, 245)
        Me.Label_CoAddress.Name = "Label_CoAddress"
        Me.Label_CoAddress.Size = New System.Drawing.Size(53, 12)
        Me.Label_CoAddress.TabIndex = 48
        Me.Label_CoAddress.Text = "会社住所"
        '
        'Label_CoZipcode
        '
        Me.Label_CoZipcode.AutoSize = True
        Me.Label_CoZipcode.Location = New System.Drawing.Point(388, 218)
        Me.Label_CoZipcode.Name = "Label_CoZipcode"
        Me.Label_CoZipcode.Size = New System.Drawing.Size(77, 12)
        Me.Label_CoZipcode.TabIndex = 47
        Me.Label_CoZipcode.Text = "会社郵便番号"
        '
        'Label_CoTitle
        '
        Me.Label_CoTitle.AutoSize = True
        Me.Label_CoTitle.Location = New System.Drawing.Point(388, 194)
        Me.Label_CoTitle.Name = "Label_CoTitle"
        Me.Label_CoTitle.Size = New System.Drawing.Size(29, 12)
        Me.Label_CoTitle.TabIndex = 46
        Me.Label_CoTitle.Text = "役職"
        '
        'Label_CoDivision
        '
        Me.Label_CoDivision.AutoSize = True
        Me.Label_CoDivision.Location = New System.Drawing.Point(388, 169)
        Me.Label_CoDivision.Name = "Label_CoDivision"
        Me.Label_CoDivision.Size = New System.Drawing.Size(53, 12)
        Me.Label_CoDivision.TabIndex = 45
        Me.Label_CoDivision.Text = "所属部署"
        '
        'Label_CoName
        '
        Me.Label_CoName.AutoSize = True
        Me.Label_CoName.Location = New System.Drawing.Point(388, 142)
        Me.Label_CoName.Name = "Label_CoName"
        Me.Label_CoName.Size = New System.Drawing.Size(41, 12)
        Me.Label_CoName.TabIndex = 44
        Me.Label_CoName.Text = "会社名"
        '
        'Fax
        '
        Me.Fax.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Fax.Location = New System.Drawing.Point(100, 392)
        Me.Fax.Name = "Fax"
        Me.Fax.Size = New System.Drawing.Size(90, 19)
        Me.Fax.TabIndex = 27
        '
        'MobileTel
        '
        Me.MobileTel.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.MobileTel.Location = New System.Drawing.Point(100, 367)
        Me.MobileTel.Name = "MobileTel"
        Me.MobileTel.Size = New System.Drawing.Size(90, 19)
        Me.MobileTel.TabIndex = 26
        '
        'Tel
        '
        Me.Tel.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Tel.Location = New System.Drawing.Point(100, 342)
        Me.Tel.Name = "Tel"
        Me.Tel.Size = New System.Drawing.Size(90, 19)
        Me.Tel.TabIndex = 25
        '
        'Label_Fax
        '
        Me.Label_Fax.AutoSize = True
        Me.Label_Fax.Location = New System.Drawing.Point(26, 395)
        Me.Label_Fax.Name = "Label_Fax"
        Me.Label_Fax.Size = New System.Drawing.Size(52, 12)
        Me.Label_Fax.TabIndex = 40
        Me.Label_Fax.Text = "ファクシミリ"
        '
        'Label_MobileTel
        '
        Me.Label_MobileTel.AutoSize = True
        Me.Label_MobileTel.Location = New System.Drawing.Point(24, 370)
        Me.Label_MobileTel.Name = "Label_MobileTel"
        Me.Label_MobileTel.Size = New System.Drawing.Size(53, 12)
        Me.Label_MobileTel.TabIndex = 39
        Me.Label_MobileTel.Text = "携帯電話"
        '
        'Label_Tel
        '
        Me.Label_Tel.AutoSize = True
        Me.Label_Tel.Location = New System.Drawing.Point(25, 346)
        Me.Label_Tel.Name = "Label_Tel"
        Me.Label_Tel.Size = New System.Drawing.Size(29, 12)
        Me.Label_Tel.TabIndex = 38
        Me.Label_Tel.Text = "電話"
        '
        'Building
        '
        Me.Building.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Building.Location = New System.Drawing.Point(100, 318)
        Me.Building.Name = "Building"
        Me.Building.Size = New System.Drawing.Size(272, 19)
        Me.Building.TabIndex = 24
        '
        'Address
        '
        Me.Address.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Address.Location = New System.Drawing.Point(100, 293)
        Me.Address.Name = "Address"
        Me.Address.Size = New System.Drawing.Size(272, 19)
        Me.Address.TabIndex = 23
        '
        'Zipcode
        '
        Me.Zipcode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Zipcode.Location = New System.Drawing.Point(100, 268)
        Me.Zipcode.Name = "Zipcode"
        Me.Zipcode.Size = New System.Drawing.Size(64, 19)
        Me.Zipcode.TabIndex = 22
        '
        'Label_Building
        '
        Me.Label_Building.AutoSize = True
        Me.Label_Building.Location = New System.Drawing.Point(25, 321)
        Me.Label_Building.Name = "Label_Building"
        Me.Label_Building.Size = New System.Drawing.Size(41, 12)
        Me.Label_Building.TabIndex = 34
        Me.Label_Building.Text = "建物名"
        '
        'Label_Address
        '
        Me.Label_Address.AutoSize = True
        Me.Label_Address.Location = New System.Drawing.Point(25, 296)
        Me.Label_Address.Name = "Label_Address"
        Me.Label_Address.Size = New System.Drawing.Size(29, 12)
        Me.Label_Address.TabIndex = 33
        Me.Label_Address.Text = "住所"
        '
        'Label_Zipcode
        '
        Me.Label_Zipcode.AutoSize = True
        Me.Label_Zipcode.Location = New System.Drawing.Point(24, 271)
        Me.Label_Zipcode.Name = "Label_Zipcode"
        Me.Label_Zipcode.Size = New System.Drawing.Size(53, 12)
        Me.Label_Zipcode.TabIndex = 32
        Me.Label_Zipcode.Text = "郵便番号"
        '
        'Label_WeddingDay
        '
        Me.Label_WeddingDay.AutoSize = True
        Me.Label_WeddingDay.Location = New System.Drawing.Point(25, 245)
        Me.Label_WeddingDay.Name = "Label_WeddingDay"
        Me.Label_WeddingDay.Size = New System.Drawing.Size(65, 12)
        Me.Label_WeddingDay.TabIndex = 29
        Me.Label_WeddingDay.Text = "結婚記念日"
        '
        'Label_Birthday
        '
        Me.Label_Birthday.AutoSize = True
        Me.Label_Birthday.Location = New System.Drawing.Point(25, 218)
        Me.Label_Birthday.Name = "Label_Birthday"
        Me.Label_Birthday.Size = New System.Drawing.Size(53, 12)
        Me.Label_Birthday.TabIndex = 28
        Me.Label_Birthday.Text = "生年月日"
        '
        'Label_UpdateDate
        '
        Me.Label_UpdateDate.AutoSize = True
        Me.Label_UpdateDate.Location = New System.Drawing.Point(647, 41)
        Me.Label_UpdateDate.Name = "Label_UpdateDate"
        Me.Label_UpdateDate.Size = New System.Drawing.Size(41, 12)
        Me.Label_UpdateDate.TabIndex = 27
        Me.Label_UpdateDate.Text = "更新日"
        '
        'UpdateDate
        '
        Me.UpdateDate.Location = New System.Drawing.Point(694, 37)
        Me.UpdateDate.Name = "UpdateDate"
        Me.UpdateDate.Size = New System.Drawing.Size(120, 19)
        Me.UpdateDate.TabIndex = 4
        '
        'MailAddress3
        '
        Me.MailAddress3.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.MailAddress3.Location = New System.Drawing.Point(100, 191)
        Me.MailAddress3.Name = "MailAddress3"
        Me.MailAddress3.Size = New System.Drawing.Size(272, 19)
        Me.MailAddress3.TabIndex = 15
        '
        'MailAddress2
        '
        Me.MailAddress2.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.MailAddress2.Location = New System.Drawing.Point(100, 166)
        Me.MailAddress2.Name = "MailAddress2"
        Me.MailAddress2.Size = New System.Drawing.Size(272, 19)
        Me.MailAddress2.TabIndex = 14
        '
        'MailAddress1
        '
        Me.MailAddress1.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.MailAddress1.Location = New System.Drawing.Point(100, 141)
        Me.MailAddress1.Name = "MailAddress1"
        Me.MailAddress1.Size = New System.Drawing.Size(272, 19)
        Me.MailAddress1.TabIndex = 13
        '
        'Label_MailAddress3
        '
        Me.Label_MailAddress3.AutoSize = True
        Me.Label_MailAddress3.Location = New System.Drawing.Point(25, 194)
        Me.Label_MailAddress3.Name = "Label_MailAddress3"
        Me.Label_MailAddress3.Size = New System.Drawing.Size(75, 12)
        Me.Label_MailAddress3.TabIndex = 22
        Me.Label_MailAddress3.Text = "メールアドレス3"
        '
        'Label_MailAddress2
        '
        Me.Label_MailAddress2.AutoSize = True
        Me.Label_MailAddress2.Location = New System.Drawing.Point(25, 169)
        Me.Label_MailAddress2.Name = "Label_MailAddress2"
        Me.Label_MailAddress2.Size = New System.Drawing.Size(75, 12)
        Me.Label_MailAddress2.TabIndex = 21
        Me.Label_MailAddress2.Text = "メールアドレス2"
        '
        'Label_MailAddress1
        '
        Me.Label_MailAddress1.AutoSize = True
        Me.Label_MailAddress1.Location = New System.Drawing.Point(25, 144)
        Me.Label_MailAddress1.Name = "Label_MailAddress1"
        Me.Label_MailAddress1.Size = New System.Drawing.Size(75, 12)
        Me.Label_MailAddress1.TabIndex = 20
        Me.Label_MailAddress1.Text = "メールアドレス1"
        '
        'Label_Sex
        '
        Me.Label_Sex.AutoSize = True
        Me.Label_Sex.Location = New System.Drawing.Point(388, 108)
        Me.Label_Sex.Name = "Label_Sex"
        Me.Label_Sex.Size = New System.Drawing.Size(29, 12)
        Me.Label_Sex.TabIndex = 19
        Me.Label_Sex.Text = "性別"
        '
        'SendException
        '
        Me.SendException.AutoSize = True
        Me.SendException.Location = New System.Drawing.Point(369, 41)
        Me.SendException.Name = "SendException"
        Me.SendException.Size = New System.Drawing.Size(72, 16)
        Me.SendException.TabIndex = 2
        Me.SendException.Text = "送信除外"
        Me.SendException.UseVisualStyleBackColor = True
        '
        'SendTest
        '
        Me.SendTest.AutoSize = True
        Me.SendTest.Location = New System.Drawing.Point(270, 41)
        Me.SendTest.Name = "SendTest"
        Me.SendTest.Size = New System.Drawing.Size(74, 16)
        Me.SendTest.TabIndex = 1
        Me.SendTest.Text = "テスト送信"
        Me.SendTest.UseVisualStyleBackColor = True
        '
        'Label_ID
        '
        Me.Label_ID.AutoSize = True
        Me.Label_ID.Location = New System.Drawing.Point(26, 40)
        Me.Label_ID.Name = "Label_ID"
        Me.Label_ID.Size = New System.Drawing.Size(16, 12)
        Me.Label_ID.TabIndex = 14
        Me.Label_ID.Text = "ID"
        '
        'ID
        '
        Me.ID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ID.Location = New System.Drawing.Point(100, 37)
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Size = New System.Drawing.Size(47, 19)
        Me.ID.TabIndex = 13
        Me.ID.TabStop = False
        '
        'RegDate
        '
        Me.RegDate.Location = New System.Drawing.Point(513, 37)
        Me.RegDate.Name = "RegDate"
        Me.RegDate.Size = New System.Drawing.Size(120, 19)
        Me.RegDate.TabIndex = 3
        '
        'Label_RegDate
        '
        Me.Label_RegDate.AutoSize = True
        Me.Label_RegDate.Location = New System.Drawing.Point(466, 41)
        Me.Label_RegDate.Name = "Label_RegDate"
        Me.Label_RegDate.Size = New System.Drawing.Size(41, 12)
        Me.Label_RegDate.TabIndex = 11
        Me.Label_RegDate.Text = "登録日"
        '
        'SendCheck
        '
        Me.SendCheck.AutoSize = True
        Me.SendCheck.Location = New System.Drawing.Point(165, 41)
        Me.SendCheck.Name = "SendCheck"
        Me.SendCheck.Size = New System.Drawing.Size(72, 16)
        Me.SendCheck.TabIndex = 0
        Me.SendCheck.Text = "送信対象"
        Me.SendCheck.UseVisualStyleBackColor = True
        '
        'Furigana
        '
        Me.Furigana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.Furigana.Location = New System.Drawing.Point(266, 105)
        Me.Furigana.Name = "Furigana"
        Me.Furigana.Size = New System.Drawing.Size(106, 19)
        Me.Furigana.TabIndex = 11
        '
        'Label_Furigana
        '
        Me.Label_Furigana.AutoSize = True
        Me.Label_Furigana.Location = New System.Drawing.Point(221, 108)
        Me.Label_Furigana.Name = "Label_Furigana"
        Me.Label_Furigana.Size = New System.Drawing.Size(40, 12)
        Me.Label_Furigana.TabIndex = 7
        Me.Label_Furigana.Text = "フリガナ"
        '
        'CustomerName
        '
        Me.CustomerName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.CustomerName.Location = New System.Drawing.Point(100, 105)
        Me.CustomerName.Name = "CustomerName"
        Me.CustomerName.Size = New System.Drawing.Size(106, 19)
        Me.CustomerName.TabIndex = 10
        '
        'Label_CustomerName
        '
        Me.Label_CustomerName.AutoSize = True
        Me.Label_CustomerName.Location = New System.Drawing.Point(25, 108)
        Me.Label_CustomerName.Name = "Label_CustomerName"
        Me.Label_CustomerName.Size = New System.Drawing.Size(29, 12)
        Me.Label_CustomerName.TabIndex = 5
        Me.Label_CustomerName.Text = "氏名"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.編集EToolStripMenuItem, Me.ヘルプToolStripMenuItem, Me.その他ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1012, 24)
        Me.MenuStrip1.TabIndex = 15
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClose})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        'mnuClose
        '
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Size = New System.Drawing.Size(116, 22)
        Me.mnuClose.Text = "閉じる(&C)"
        '
        '編集EToolStripMenuItem
        '
        Me.編集EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDelete})
        Me.編集EToolStripMenuItem.Name = "編集EToolStripMenuItem"
        Me.編集EToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.編集EToolStripMenuItem.Text = "編集(&E)"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(110, 22)
        Me.mnuDelete.Text = "削除(&D)"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(148, 22)
        Me.mnuHelp.Text = "ヘルプファイル(&F)"
        '
        'その他ToolStripMenuItem
        '
        Me.その他ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMaster})
        Me.その他ToolStripMenuItem.Name = "その他ToolStripMenuItem"
        Me.その他ToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.その他ToolStripMenuItem.Text = "その他(&O)"
        '
        'mnuMaster
        '
        Me.mnuMaster.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStaff, Me.mnuRank, Me.mnuMailReceive, Me.mnuContactMethod, Me.mnuContactPlace})
        Me.mnuMaster.Name = "mnuMaster"
        Me.mnuMaster.Size = New System.Drawing.Size(137, 22)
        Me.mnuMaster.Text = "マスタ保守(&M)"
        '
        'mnuStaff
        '
        Me.mnuStaff.Name = "mnuStaff"
        Me.mnuStaff.Size = New System.Drawing.Size(145, 22)
        Me.mnuStaff.Text = "営業担当者(&S)"
        '
        'mnuRank
        '
        Me.mnuRank.Name = "mnuRank"
        Me.mnuRank.Size = New System.Drawing.Size(145, 22)
        Me.mnuRank.Text = "ランク(&R)"
        '
        'mnuMailReceive
        '
        Me.mnuMailReceive.Name = "mnuMailReceive"
        Me.mnuMailReceive.Size = New System.Drawing.Size(145, 22)
        Me.mnuMailReceive.Text = "メール受信(&M)"
        '
        'mnuContactMethod
        '
        Me.mnuContactMethod.Name = "mnuContactMethod"
        Me.mnuContactMethod.Size = New System.Drawing.Size(145, 22)
        Me.mnuContactMethod.Text = "連絡方法(&C)"
        '
        'mnuContactPlace
        '
        Me.mnuContactPlace.Name = "mnuContactPlace"
        Me.mnuContactPlace.Size = New System.Drawing.Size(145, 22)
        Me.mnuContactPlace.Text = "連絡先(&P)"
        '
        'RecordSelector
        '
        Me.RecordSelector.Controls.Add(Me.btnClose)
        Me.RecordSelector.Controls.Add(Me.Label1)
        Me.RecordSelector.Controls.Add(Me.txtTotalPrice)
        Me.RecordSelector.Controls.Add(Me.btnDelete)
        Me.RecordSelector.Controls.Add(Me.btnAdd)
        Me.RecordSelector.Controls.Add(Me.btnNavLast)
        Me.RecordSelector.Controls.Add(Me.btnNavNext)
        Me.RecordSelector.Controls.Add(Me.lblNavLocation)
        Me.RecordSelector.Controls.Add(Me.btnNavPrev)
        Me.RecordSelector.Controls.Add(Me.btnNavFirst)
        Me.RecordSelector.Controls.Add(Me.Label_Record)
        Me.RecordSelector.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.RecordSelector.Location = New System.Drawing.Point(0, 545)
        Me.RecordSelector.Name = "RecordSelector"
        Me.RecordSelector.Size = New System.Drawing.Size(1012, 34)
        Me.RecordSelector.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(341, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "累計金額"
        '
        'txtTotalPrice
        '
        Me.txtTotalPrice.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTotalPrice.Location = New System.Drawing.Point(400, 9)
        Me.txtTotalPrice.Name = "txtTotalPrice"
        Me.txtTotalPrice.ReadOnly = True
        Me.txtTotalPrice.Size = New System.Drawing.Size(80, 19)
        Me.txtTotalPrice.TabIndex = 104
        Me.txtTotalPrice.TabStop = False
        Me.txtTotalPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDelete
        '
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(606, 9)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(42, 22)
        Me.btnDelete.TabIndex = 54
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(295, 9)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(35, 22)
        Me.btnAdd.TabIndex = 53
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnNavLast
        '
        Me.btnNavLast.Image = CType(resources.GetObject("btnNavLast.Image"), System.Drawing.Image)
        Me.btnNavLast.Location = New System.Drawing.Point(257, 9)
        Me.btnNavLast.Name = "btnNavLast"
        Me.btnNavLast.Size = New System.Drawing.Size(35, 22)
        Me.btnNavLast.TabIndex = 52
        Me.btnNavLast.UseVisualStyleBackColor = True
        '
        'btnNavNext
        '
        Me.btnNavNext.Image = CType(resources.GetObject("btnNavNext.Image"), System.Drawing.Image)
        Me.btnNavNext.Location = New System.Drawing.Point(219, 9)
        Me.btnNavNext.Name = "btnNavNext"
        Me.btnNavNext.Size = New System.Drawing.Size(35, 22)
        Me.btnNavNext.TabIndex = 51
        Me.btnNavNext.UseVisualStyleBackColor = True
        '
        'lblNavLocation
        '
        Me.lblNavLocation.BackColor = System.Drawing.SystemColors.Control
        Me.lblNavLocation.Location = New System.Drawing.Point(134, 11)
        Me.lblNavLocation.Name = "lblNavLocation"
        Me.lblNavLocation.Size = New System.Drawing.Size(80, 18)
        Me.lblNavLocation.TabIndex = 3
        Me.lblNavLocation.Text = "レコードなし"
        Me.lblNavLocation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNavPrev
        '
        Me.btnNavPrev.Image = CType(resources.GetObject("btnNavPrev.Image"), System.Drawing.Image)
        Me.btnNavPrev.Location = New System.Drawing.Point(96, 9)
        Me.btnNavPrev.Name = "btnNavPrev"
        Me.btnNavPrev.Size = New System.Drawing.Size(35, 22)
        Me.btnNavPrev.TabIndex = 50
        Me.btnNavPrev.UseVisualStyleBackColor = True
        '
        'btnNavFirst
        '
        Me.btnNavFirst.Image = CType(resources.GetObject("btnNavFirst.Image"), System.Drawing.Image)
        Me.btnNavFirst.Location = New System.Drawing.Point(58, 9)
        Me.btnNavFirst.Name = "btnNavFirst"
        Me.btnNavFirst.Size = New System.Drawing.Size(35, 22)
        Me.btnNavFirst.TabIndex = 49
        Me.btnNavFirst.UseVisualStyleBackColor = True
        '
        'Label_Record
        '
        Me.Label_Record.AutoSize = True
        Me.Label_Record.Location = New System.Drawing.Point(12, 13)
        Me.Label_Record.Name = "Label_Record"
        Me.Label_Record.Size = New System.Drawing.Size(43, 12)
        Me.Label_Record.TabIndex = 0
        Me.Label_Record.Text = "レコード:"
        '
        'PanelDetail
        '
        Me.PanelDetail.Controls.Add(Me.SplitContainer1)
        Me.PanelDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetail.Location = New System.Drawing.Point(0, 421)
        Me.PanelDetail.Name = "PanelDetail"
        Me.PanelDetail.Size = New System.Drawing.Size(1012, 124)
        Me.PanelDetail.TabIndex = 7
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1012, 124)
        Me.SplitContainer1.SplitterDistance = 483
        Me.SplitContainer1.TabIndex = 99
        '
        'DataGridView1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(483, 124)
        Me.DataGridView1.TabIndex = 47
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowTemplate.Height = 21
        Me.DataGridView2.Size = New System.Drawing.Size(525, 124)
        Me.DataGridView2.TabIndex = 48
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
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(508, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 22)
        Me.btnClose.TabIndex = 105
        Me.btnClose.Text = "閉じる(&C)"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'CustomerDataBindingSource
        '
        Me.CustomerDataBindingSource.DataSource = GetType(ZALLALOR.CustomerData)
        '
        'CustomerData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 579)
        Me.Controls.Add(Me.PanelDetail)
        Me.Controls.Add(Me.RecordSelector)
        Me.Controls.Add(Me.PanelHeader)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "CustomerData"
        Me.Text = "顧客データ"
        Me.PanelHeader.ResumeLayout(False)
        Me.PanelHeader.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.RecordSelector.ResumeLayout(False)
        Me.RecordSelector.PerformLayout()
        Me.PanelDetail.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CustomerDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
