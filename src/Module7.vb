Imports System.Data
Imports System.Data.OleDb
Imports system.Security.Cryptography
Imports System.Text

''' <summary>
''' Builds an 18-character serial code from two input strings and the application's major version.
''' It also records and counts trial rows for the current user and computer in a password-protected
''' Jet database. Serial_Formation writes its result into the shared SerialCode variable and does
''' not return it. Both database routines open their connection through setRegConnectionString, so
''' strMDBFileName and strMDBPasswd must be set before either is called.
''' </summary>
Module Module7

	Sub Serial_Formation(ByRef Parts1 As String, ByRef Parts2 As String)
		Dim i As Short
		Dim strSB As String

		Dim Crypt_Code As String = ""
		' Cleared first, so if a later step throws, SerialCode is left empty.
		SerialCode = ""

		Dim tmpStr As String
		Dim strVersion As String
		Dim tmpCode As String

		tmpStr = 459

		strVersion = My.Application.Info.Version.Major()

		'製品用コードに暗号化用の語句連結
		tmpCode = tmpStr & strVersion & Parts2
		' Appends the character codes of the first and last characters of Parts1; an empty Parts1
		' makes Asc throw.
		tmpCode = tmpCode & System.Math.Abs(Asc(Parts1)) & System.Math.Abs(Asc(Right(Parts1, 1)))

		' Pads codes of length 12 to 17 up to 18 characters; for example, a 14-character code
		' gains 1234. Any other length passes through unchanged.
		Select Case Len(tmpCode)
			Case 12 : tmpCode = tmpCode & 123456
			Case 13 : tmpCode = tmpCode & 12345
			Case 14 : tmpCode = tmpCode & 1234
			Case 15 : tmpCode = tmpCode & 123
			Case 16 : tmpCode = tmpCode & 12
			Case 17 : tmpCode = tmpCode & 1
		End Select

		For i = 1 To Len(tmpCode)

			strSB = Mid(tmpCode, i, 1)
			'Chr関数でのテーブル作成のため0-13は避ける


			Select Case (i)
				' Only these positions are transformed; LOOP_NEXT still appends the character at
				' every other position unchanged.
				Case 2, 4, 5, 6, 8, 10, 11, 13, 14, 16, 18

				Case Else
					GoTo LOOP_NEXT
			End Select

			' Each digit is prefixed with a fixed digit, and Chr turns the two-digit number into a
			' character; non-digit characters are kept as they are.
			Select Case strSB
				Case "0"
					strSB = Chr(9 & strSB)

				Case "1"
					strSB = Chr(5 & strSB)
				Case "2"
					strSB = Chr(7 & strSB)

				Case "3"
					strSB = Chr(8 & strSB)
				Case "4"
					strSB = Chr(5 & strSB)

				Case "5"
					strSB = Chr(6 & strSB)
				Case "6"
					strSB = Chr(7 & strSB)

				Case "7"
					strSB = Chr(8 & strSB)
				Case "8"
					strSB = Chr(4 & strSB)

				Case "9"
					strSB = Chr(6 & strSB)
			End Select

LOOP_NEXT:
			Crypt_Code = Crypt_Code & strSB
		Next
		Dim cp As New System.Security.Cryptography.MD5CryptoServiceProvider
		Dim data As Byte()
		Dim result As Byte()

		' Encoding.Default uses the system ANSI code page, so the bytes of any non-ASCII character
		' depend on the machine.
		data = System.Text.Encoding.Default.GetBytes(Crypt_Code)
		result = cp.ComputeHash(data)

		Dim sb As New System.Text.StringBuilder()
		Dim b As Byte
		For Each b In result
			sb.Append(b.ToString("x2"))
		Next b
		Dim result2 As String = sb.ToString().ToUpper
		' Takes characters 3–7, 11–15 and 23–30 of the 32-character uppercase hex digest, which
		' gives an 18-character serial.
		SerialCode = Mid(result2, 3, 5) & Mid(result2, 11, 5) & Mid(result2, 23, 8)
	End Sub

	Sub setLicenseNote()

		Dim Con As OleDbConnection = New OleDbConnection()
		Dim Com As OleDbCommand = New OleDbCommand()
		Try
			Dim InTime As DateTime = DateTime.Now
			' The trial limit stored is 30 days after the moment of the call.
			Dim LimitDay As DateTime = InTime.AddDays(30)
			Dim strUser As String = ClassNetwork.getUserName()
			Dim strComp As String = ClassNetwork.getComputerName()

			With Con
				.ConnectionString = setRegConnectionString()
				.Open()
			End With

			' OLE DB placeholders are positional, so parameters must be added in the same order as
			' the columns.
			Com = New OleDbCommand("INSERT INTO MSysACEpl (LoginUserName,ComputerName,TrialLimitDate) VALUES (?,?,?)", Con)
			Com.Parameters.AddWithValue("@LoginUserName", If(strUser, ""))
			Com.Parameters.AddWithValue("@ComputerName", If(strComp, ""))
			Com.Parameters.Add("@TrialLimitDate", OleDbType.Date).Value = LimitDay
			Com.ExecuteNonQuery()

		Catch ex As Exception

		Finally
			If Not Con Is Nothing Then
				Con.Close()
			End If
		End Try

	End Sub

	Function CheckLicenseNote() As Short
		Dim ReadCount As Short

		Dim Con As OleDbConnection = New OleDbConnection()
		Dim Com As OleDbCommand = New OleDbCommand()
		Try
			Dim strUser As String = ClassNetwork.getUserName()
			Dim strComp As String = ClassNetwork.getComputerName()
			With Con
				.ConnectionString = setRegConnectionString()
				.Open()
			End With
			Com = New OleDbCommand("SELECT COUNT(*) FROM MSysACEpl WHERE LoginUserName=? AND ComputerName=?", Con)
			Com.Parameters.AddWithValue("@LoginUserName", If(strUser, ""))
			Com.Parameters.AddWithValue("@ComputerName", If(strComp, ""))

			' COUNT(*) arrives as an object and is parsed to Short; the Catch returns 0 for any
			' failure, the same value as no matching rows.
			ReadCount = Short.Parse(Com.ExecuteScalar())

		Catch ex As Exception
			ReadCount = 0
		Finally
			If Not Con Is Nothing Then
				Con.Close()
			End If
		End Try

		Return ReadCount

	End Function

    ''' <summary>
    ''' Combines the module-level database file name and password into a Jet 4.0 provider string.
    ''' </summary>
    Private Function setRegConnectionString() As String

		Dim OleDbConnectionString As String
        OleDbConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
				"Data Source=" & strMDBFileName & ";Jet OLEDB:Database Password=" & strMDBPasswd & ";"
		Return OleDbConnectionString

    End Function

End Module
