Option Strict Off
Option Explicit On
Module Module5
	'/*==========================================================================*/
	'/* 文字列暗号化テーブル作成用ファイル                                       */
	'/*--------------------------------------------------------------------------*/
	'/*  Module Name  /  crypt.bas                                               */
	'/*==========================================================================*/

	'/*************************/
	'/*      定数定義部        */
	'/*************************/

	Public Const CryptList1 As String = "0123456789!#$%&*\/?ABCDEFLMNQRSTUVW" '/*←本番用*/
    ''' <summary>
    ''' CryptList1 holds all sixteen hex digits, with 0–9 at positions 1–10 and A–F at 20–25.
    ''' CryptList2 gives one shift digit per position in the hex string. F plus the largest shift,
    ''' 9, reaches 34, which stays inside CryptList1's 35 characters.
    ''' </summary>
    Public Const CryptList2 As String = "867435987478136078641353548793636587412025689723" '/*既存の暗号を解凍できるようにする配列（とりあえず）*/

    '/**************************************************************************/
    '/*                                                                        */
    '/*      関数名　：Encrypt（文字列の暗号化）                                  */
    '/*                                                                        */
    '/**************************************************************************/
    Function Encrypt(ByRef Target As String) As Short
        Dim [cStr] As String
        Dim sCrypt1 As String, sCrypt2 As String
        Dim T As String
        Dim ix, wLen As Short
        Dim sTeble As String
        Dim sCount, sPos As Short
        Dim sFrom As String
        Dim sCode As String, sPass As String
        '文字列の長さ
        wLen = Len(Target)

        '文字列を一文字ずつ取り出し、変換  
        sPass = ""
        ' Each character becomes its character code in hex; for example, "A" has code 65 and
        ' becomes "41". A code below 16 yields a single hex digit.
        For ix = 1 To wLen
            [cStr] = Mid(Target, ix, 1)
            T = Asc([cStr])
            sCode = Hex(T)
            sPass = sPass & sCode    '数字にしたものを上書きする
        Next

        sCount = Len(sPass)
        sCrypt2 = ""
        For ix = 1 To sCount
            sFrom = Mid(sPass, ix, 1)
            ' Each hex digit moves right in CryptList1 by the shift digit at the same index. For
            ' example, "4" sits at position 5, and with a shift of 3 the output is "7", at
            ' position 8.
            sPos = InStr(CryptList1, sFrom)
            sTeble = Mid(CryptList2, ix, 1)
            sCrypt1 = Mid(CryptList1, sPos + sTeble, 1)
            sCrypt2 = sCrypt2 & sCrypt1
        Next

        ' The result is stored only for flag "Pass" or "Code" and is otherwise lost. The flag is
        ' then cleared, so every call needs it set beforehand.
        Select Case CryptFlag
            Case "Pass"
                CryptPasswd = sCrypt2

            Case "Code"
                CryptCode = sCrypt2

        End Select
        CryptFlag = ""

    End Function

    '/**************************************************************************/
    '/*                                                                        */
    '/*      関数名　：Decrypt（文字列の復号化）                                  */
    '/*                                                                        */
    '/**************************************************************************/
    Function Decrypt(ByRef Crypt2 As String) As Short
        Dim [cStr] As String, sCode As String
        Dim sCrypt1 As String
        Dim ix, wLen As Short
        Dim sTeble As String
        Dim sCount, sCount2 As Short
        Dim sFrom2 As String, sFrom3 As String, sFrom4 As String, sFrom5 As String
        Dim sPass As String, sPass1 As String
        sPass = ""
        sPass1 = ""

        '文字列の長さ
        wLen = Len(Crypt2)

        '文字列を一文字ずつ取り出し、変換
        For ix = 1 To wLen
            [cStr] = Mid(Crypt2, ix, 1)
            ' Reverses Encrypt by finding the character's position and subtracting the same shift
            ' digit, which restores the hex digit. Both loops index CryptList2 from 1, so the
            ' shifts line up.
            sCount = InStr(CryptList1, [cStr])
            sTeble = Mid(CryptList2, ix, 1)

            sCrypt1 = Mid(CryptList1, sCount - sTeble, 1)
            sPass1 = sPass1 & sCrypt1
        Next
        sCount2 = Len(sPass1)
        ' The restored hex text is read two digits at a time. In the second digit, A–F map to
        ' 10–15; for example, "41" gives 4*16+1 = 65, which is "A".
        For ix = 1 To sCount2 Step 1 + 1
            sFrom2 = Mid(sPass1, ix, 2)
            sFrom3 = Left(sFrom2, 1)
            sFrom4 = Right(sFrom2, 1)
            Select Case sFrom4
                Case "A"
                    sFrom5 = 10
                Case "B"
                    sFrom5 = 11
                Case "C"
                    sFrom5 = 12
                Case "D"
                    sFrom5 = 13
                Case "E"
                    sFrom5 = 14
                Case "F"
                    sFrom5 = 15
                Case Else
                    sFrom5 = sFrom4
            End Select
            sCode = sFrom3 * 16 + sFrom5
            [cStr] = Chr(CInt(sCode))
            sPass = sPass & [cStr]
        Next

        ' Routed by CryptFlag like Encrypt: "Pass" fills OrgPasswd and "Code" fills OrgCode. The
        ' flag is then cleared.
        Select Case CryptFlag
            Case "Pass"
                OrgPasswd = sPass

            Case "Code"
                OrgCode = sPass

        End Select
        CryptFlag = ""

    End Function
End Module
