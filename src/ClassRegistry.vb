Imports Microsoft.Win32

Module ClassRegistry
    ''' <summary>
    ''' Per-user keys under HKEY_CURRENT_USER. Master holds the member info and the three serial
    ''' parts, File holds the database path and the encrypted password, and Setting holds Version,
    ''' State, Licensing and WindowPos.
    ''' </summary>
    Private Const conRegKeyMaster As String = "Software\Pelvolor\ZALLALOR\Master"
    Private Const conRegKeyFilePath As String = "Software\Pelvolor\ZALLALOR\File"
    Private Const conRegKeySetting As String = "Software\Pelvolor\ZALLALOR\Setting"
    Private Const conRegKeyNB As String = "Software\Pelvolor"

    '登録しておいたレジストリキー　COMMON
    Private Const conRegKeyPLAT As String = "SOFTWARE\Pelvolor\PLAT"
    ''' <summary>
    ''' PLAT and Common are opened under HKEY_LOCAL_MACHINE rather than the current user. Together
    ''' they hold two separately encoded copies of the trial limit day, which getTrialLimitValue
    ''' cross-checks.
    ''' </summary>
    Private Const conRegKeyCommon As String = "SOFTWARE\Pelvolor\Common"

    ''' <summary>
    ''' レジストリに会員情報を書き込み（会員番号暗号化）
    ''' </summary>
    Public Sub setMasterValue(ByRef InputUser As String, ByRef InputGroupName As String, ByRef InputCode As String)
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeyMaster

        Try
            ' CreateSubKey opens the key or creates it, so writing also works on first run. Any
            ' exception, including one from Encrypt, is swallowed and the caller is not told.
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            regHKCU.SetValue("User", InputUser)
            regHKCU.SetValue("Group", InputGroupName)
            ' CryptFlag must be set before Encrypt. Encrypt stores its result in CryptCode or
            ' CryptPasswd according to this flag and then clears it; without the flag, CryptCode
            ' would keep its previous value.
            CryptFlag = "Code"
            Encrypt(InputCode)
            regHKCU.SetValue("Code", CryptCode)
            regHKCU.Close()
        Catch er As Exception
        End Try
    End Sub

    ''' <summary>
    ''' レジストリから会員情報を取得（会員番号復号化）
    ''' </summary>
    Public Sub getMasterValue()
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeyMaster

        Try
            ' OpenSubKey returns Nothing when the Master key does not exist, so the next line
            ' throws NullReferenceException. The handler then creates the empty key.
            regHKCU = Registry.CurrentUser.OpenSubKey(MyKey)
            RegUserName = regHKCU.GetValue("User")
            RegGroupName = regHKCU.GetValue("Group")
            CryptCode = regHKCU.GetValue("Code")
            regHKCU.Close()
        Catch er As NullReferenceException
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
        End Try
        ' Decryption runs even when the key was missing; in that case CryptCode still holds
        ' whatever it had before this call. The plain text comes back through OrgCode because
        ' Decrypt routes its output by CryptFlag.
        CryptFlag = "Code"
        Decrypt(CryptCode)
        RegCodeNumber = OrgCode
    End Sub

    ''' <summary>
    ''' レジストリにシリアルを書き込み
    ''' </summary>
    Public Sub setSerialValue(ByRef SerialKey1 As String, ByRef SerialKey2 As String, ByRef SerialKey3 As String)
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeyMaster

        Try
            ' The serial parts share the Master key with the member info, so getSerialValue and
            ' delSerialValue use the same path.
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            regHKCU.SetValue("Key1", SerialKey1)
            regHKCU.SetValue("Key2", SerialKey2)
            regHKCU.SetValue("Key3", SerialKey3)
            regHKCU.Close()
        Catch er As Exception
        End Try
    End Sub

    ''' <summary>
    ''' レジストリからシリアルを取得
    ''' </summary>
    Public Sub getSerialValue()
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeyMaster

        Try
            regHKCU = Registry.CurrentUser.OpenSubKey(MyKey)
            ' GetValue returns Nothing for a missing value, so that RegSerialKey field becomes
            ' Nothing instead of raising an error.
            RegSerialKey1 = regHKCU.GetValue("Key1")
            RegSerialKey2 = regHKCU.GetValue("Key2")
            RegSerialKey3 = regHKCU.GetValue("Key3")
            regHKCU.Close()
        Catch er As NullReferenceException
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
        End Try
    End Sub

    ''' <summary>
    ''' レジストリからシリアル情報を削除
    ''' </summary>
    Public Sub delSerialValue()
        Dim regHKCU As RegistryKey

        regHKCU = Registry.CurrentUser
        ' The second argument True opens the key writable, which DeleteValue requires. Nothing
        ' here catches errors, so a missing key or value raises to the caller.
        regHKCU = regHKCU.OpenSubKey(conRegKeyMaster, True)
        regHKCU.DeleteValue("Key1")
        regHKCU.DeleteValue("Key2")
        regHKCU.DeleteValue("Key3")

    End Sub

    ''' <summary>
    ''' レジストリにデータベースパスとパスワードを保存
    ''' </summary>
    Public Sub setMdbFileValue(ByVal MDBFilePath As String, ByVal MDBPasswd As String)
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeyFilePath
        regHKCU = Registry.CurrentUser


        Try
            ' Only the password goes through Encrypt; the database path is stored as plain text.
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            regHKCU.SetValue("Database", MDBFilePath)
            CryptFlag = "Pass"
            Encrypt(MDBPasswd)
            regHKCU.SetValue("Passwd", CryptPasswd)
            regHKCU.Close()
        Catch er As Exception
        End Try
    End Sub

    ''' <summary>
    ''' レジストリからデータベースパスとパスワードを取得
    ''' </summary>
    Public Sub getMdbFileValue()
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeyFilePath

        Try
            ' CreateSubKey makes sure the key exists. If Passwd is missing, GetValue returns
            ' Nothing and ToString throws NullReferenceException, which is caught. In that case
            ' strMDBFileName may already be set while strMDBPasswd keeps its previous value.
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            strMDBFileName = regHKCU.GetValue("Database")
            CryptFlag = "Pass"
            Decrypt(regHKCU.GetValue("Passwd").ToString)
            strMDBPasswd = OrgPasswd
            regHKCU.Close()
        Catch er As NullReferenceException
        End Try
    End Sub

    ''' <summary>
    ''' レジストリ設定（Version)
    ''' </summary>
    Public Sub setVersionValue()
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeySetting

        RegVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        Try
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            regHKCU.SetValue("Version", RegVersion)
            regHKCU.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' レジストリ設定（State)
    ''' </summary>
    Public Sub setStateValue()
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeySetting

        Try
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            ' setStateValue writes 1 and setPrimaryStateValue writes 0 to the same State value;
            ' getStateValue reads it back as a Short.
            regHKCU.SetValue("State", 1)
            regHKCU.Close()
        Catch er As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes 0 to the same State value that setStateValue sets to 1.
    ''' </summary>
    Public Sub setPrimaryStateValue()
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeySetting

        Try
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            regHKCU.SetValue("State", 0)
            regHKCU.Close()
        Catch er As Exception
        End Try

    End Sub

    '体験版制限処理整理 20101025 COMMON
    Public Sub setTrialLimitValue()
        Dim regHKLM As RegistryKey
        Dim val_4591 As String
        Dim TrialLimitDay As Date
        Dim wDateTime As DateTime = DateTime.Now    'Date関数では時刻を取得できないためDateTime構造体を使う 
        Dim MyKey As String = conRegKeyCommon
        Dim regKey_PLAT As String = conRegKeyPLAT

        Try
            ' The limit is thirty days from now. The time of day is carried along, but only the
            ' year, month and day are encoded below.
            TrialLimitDay = wDateTime.AddDays(30) '--体験版を有効とする日数を指定--

            'レジストリHKEY_LOCAL_MACHINE\SOFTWARE\Pelvolorの中にCommonキーを作成
            regHKLM = Registry.LocalMachine.CreateSubKey(MyKey)
            ' The day is formatted as an eight-digit yyyyMMdd number, parsed to Int32 and stored
            ' as base-16 text. getTrialLimitValue reverses this with Convert.ToInt32(..., 16).
            val_4591 = Convert.ToString(Int32.Parse(TrialLimitDay.ToString("yyyyMMdd")), 16) '年月日を16進数に変換
            regHKLM.SetValue("4591", val_4591)
            regHKLM.Close()

            'レジストリHKEY_LOCAL_MACHINE\SOFTWARE\Pelvolorの中に年月日を登録するキーを作成
            Dim regHKLM_PLAT As RegistryKey
            ' A second copy goes to PLAT as three base-2 strings, for example month 12 as "1100"
            ' and day 5 as "101". Any exception ends the method silently, so a failure after the
            ' Common write leaves only the Common copy written.
            regHKLM_PLAT = Registry.LocalMachine.CreateSubKey(regKey_PLAT)
            regHKLM_PLAT.SetValue("100", Convert.ToString(Int32.Parse(TrialLimitDay.ToString("yyyy")), 2)) '年をバイナリに変換 
            regHKLM_PLAT.SetValue("010", Convert.ToString(Int32.Parse(TrialLimitDay.ToString("MM")), 2)) '月をバイナリに変換 
            regHKLM_PLAT.SetValue("001", Convert.ToString(Int32.Parse(TrialLimitDay.ToString("dd")), 2)) '日をバイナリに変換
            regHKLM_PLAT.Close()


        Catch er As Exception
        End Try
    End Sub

    Public Sub getVersionValue()
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeySetting

        Try
            ' A missing Setting key makes OpenSubKey return Nothing. The handler creates the key,
            ' and RegVersion keeps its earlier value.
            regHKCU = Registry.CurrentUser.OpenSubKey(MyKey)
            RegVersion = regHKCU.GetValue("Version")
            regHKCU.Close()
        Catch er As NullReferenceException
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            regHKCU.Close()
        End Try
    End Sub

    ''' <summary>
    ''' レジストリからStateを取得
    ''' </summary>
    Public Function getStateValue() As Short
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeySetting

        Try
            ' CreateSubKey means a missing key does not throw. A missing State value, however,
            ' makes Short.Parse throw, which sends control to the handler.
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            StateValue = Short.Parse(CStr(regHKCU.GetValue("State")))
            regHKCU.Close()
            getStateValue = StateValue
        Catch er As Exception
            ' Any failure to read State is treated as missing registry data. After the warning and
            ' DialogTrialEnd, the file and settings menus, the search controls, the grid and the
            ' three launch buttons on TopMenu are disabled, and the function returns 0 because no
            ' result was assigned.
            MessageBox.Show("レジストリに必要な情報がないので正常な処理ができません。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DialogTrialEnd.ShowDialog()
            TopMenu.mnuFile.Enabled = 0
            TopMenu.mnuEstablish.Enabled = 0
            TopMenu.Button_CustomerDataOpen.Enabled = 0
            TopMenu.DataGridView.Enabled = 0
            TopMenu.SearchColumn.Enabled = 0
            TopMenu.SearchKey.Enabled = 0
            TopMenu.SearchButton.Enabled = 0
            TopMenu.ShowAllButton.Enabled = 0
            TopMenu.Button_BPP.Enabled = 0
            TopMenu.Button_BMP.Enabled = 0
            TopMenu.Button_BRFM.Enabled = 0
        End Try
    End Function

    Public Function get4591Value() As Short      'COMMON  
        Dim regHKLM As RegistryKey
        Dim str4591 As String
        Dim MyKey As String = conRegKeyCommon

        Try
            regHKLM = Registry.LocalMachine.OpenSubKey(MyKey)
            ' Per the existing comment, a missing value converts to 0. A positive result returns
            ' 1, and zero or a negative result returns 0. A missing Common key raises
            ' NullReferenceException, and the handler's False converts to 0.
            str4591 = Convert.ToInt32(CStr(regHKLM.GetValue("4591")), 16) '値が存在しない時は0が返る
            If str4591 > 0 Then
                get4591Value = 1
            Else
                regHKLM.Close()
            End If
        Catch er As Exception
            get4591Value = False
        End Try
    End Function

    Public Function getTrialLimitValue() As Date    'COMMON
        Dim regHKLM_COMMON, regHKLM_PLAT As RegistryKey
        Dim strTrialLimitDay_COMMON As String
        Dim strYear_PLAT, strMonth_PLAT, strDay_PLAT As String
        Dim TrialLimitDay_COMMON, TrialLimitDay_PLAT As Date
        Dim MyKey_COMMON As String = conRegKeyCommon
        Dim MyKey_PLAT As String = conRegKeyPLAT

        ' Only NullReferenceException is handled here. Malformed stored text, such as invalid
        ' base-16 or base-2 digits or an impossible month, raises to the caller.
        Try
            regHKLM_COMMON = Registry.LocalMachine.OpenSubKey(MyKey_COMMON)
            ' Assigning the Int32 to a String gives its decimal text. An eight-digit yyyyMMdd
            ' number can therefore be cut into year, month and day with Substring below.
            strTrialLimitDay_COMMON = Convert.ToInt32(CStr(regHKLM_COMMON.GetValue("4591")), 16)   'ローカルマシンのレジストリから値を取得
            regHKLM_COMMON.Close()

            ' When the value decodes to 0, TrialLimitDay_COMMON keeps the default Date. That
            ' cannot equal a valid PLAT date, so the function falls through to 1900/01/01.
            If strTrialLimitDay_COMMON <> 0 Then
                TrialLimitDay_COMMON = New Date(CInt(strTrialLimitDay_COMMON.Substring(0, 4)), CInt(strTrialLimitDay_COMMON.Substring(4, 2)), CInt(strTrialLimitDay_COMMON.Substring(6, 2)))
            End If

            regHKLM_PLAT = Registry.LocalMachine.OpenSubKey(MyKey_PLAT)
            ' Each part is converted from base-2 text to Int32 and then to decimal text; for
            ' example, "1100" becomes "12".
            strYear_PLAT = Convert.ToInt32(CStr(regHKLM_PLAT.GetValue("100")), 2).ToString
            strMonth_PLAT = Convert.ToInt32(CStr(regHKLM_PLAT.GetValue("010")), 2).ToString
            strDay_PLAT = Convert.ToInt32(CStr(regHKLM_PLAT.GetValue("001")), 2).ToString
            TrialLimitDay_PLAT = New Date(CInt(strYear_PLAT), CInt(strMonth_PLAT), CInt(strDay_PLAT))
            regHKLM_PLAT.Close()

            ' The date is returned only when both copies name the same day. Any disagreement
            ' yields 1900/01/01, the same value as a missing key, so callers cannot tell the two
            ' cases apart.
            If TrialLimitDay_COMMON = TrialLimitDay_PLAT Then
                getTrialLimitValue = TrialLimitDay_COMMON
            Else
                getTrialLimitValue = "1900/01/01"
            End If

        Catch er As NullReferenceException
            'キーが存在しない時は1900/01/01を返す
            getTrialLimitValue = "1900/01/01"
        End Try
    End Function

    '体験版制限処理整理 20101025 COMMON
    Public Sub setLicensingValue()
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeySetting

        Try
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            ' Read back by getLicensingValue.
            regHKCU.SetValue("Licensing", 1)
            regHKCU.Close()
        Catch er As Exception
        End Try
    End Sub


    '体験版制限処理整理 20101025 COMMON
    Public Function getLicensingValue() As Short
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeySetting

        Try
            ' Licensing is read the same way getStateValue reads State, and it also overwrites
            ' StateValue. Unlike getStateValue, a failure is silent and returns 0.
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            StateValue = Short.Parse(CStr(regHKCU.GetValue("Licensing")))
            regHKCU.Close()
            getLicensingValue = StateValue
        Catch er As Exception
        End Try
    End Function
    Public Sub getBPPFileValue()
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = "Software\Pelvolor\BitplusPRO9\FilePath"

        Try
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            ' A missing Program value yields "", so the result is just the executable name with a
            ' leading backslash.
            strBPPFilePath = regHKCU.GetValue("Program", "").ToString & "\BitplusPro.exe"
            regHKCU.Close()
        Catch ex As NullReferenceException
        End Try
    End Sub

    Public Sub getBMPFileValue()
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = "Software\Pelvolor\BitMailPRO7\FilePath"

        Try
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            ' Unlike getBPPFileValue, the stored value is used as the whole path and nothing is
            ' appended.
            strBMPFilePath = regHKCU.GetValue("Program", "").ToString
            regHKCU.Close()
        Catch ex As NullReferenceException
        End Try
    End Sub

    Public Sub getBRFMFileValue()
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = "Software\Pelvolor\BitRFM2\FilePath"

        Try
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            strBRFMFilePath = regHKCU.GetValue("Program", "").ToString
            regHKCU.Close()
        Catch ex As NullReferenceException
        End Try
    End Sub

    Public Function setWindowPos(ByVal strWinPos As String) As Integer
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeySetting

        Try
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            ' The placement string is stored as given; getWindowPos returns it unchanged.
            regHKCU.SetValue("WindowPos", strWinPos)
            regHKCU.Close()
        Catch er As Exception
        End Try
    End Function

    Public Function getWindowPos() As String
        Dim regHKCU As RegistryKey
        Dim MyKey As String
        MyKey = conRegKeySetting
        ' Fallback placement in the same comma-separated form that setWindowPos stores. It is used
        ' when the WindowPos value or the Setting key is missing.
        Dim strNullWindow As String = "2,-4, -4, 1032, 746"

        Try
            regHKCU = Registry.CurrentUser.OpenSubKey(MyKey)
            ' GetValue's default covers a missing value. A missing key makes OpenSubKey return
            ' Nothing, which the handler answers by creating the key and returning the fallback.
            getWindowPos = regHKCU.GetValue("WindowPos", strNullWindow)
            regHKCU.Close()
        Catch er As NullReferenceException
            regHKCU = Registry.CurrentUser.CreateSubKey(MyKey)
            regHKCU.Close()
            getWindowPos = strNullWindow
        End Try
    End Function
End Module
