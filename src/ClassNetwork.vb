''' <summary>
''' Returns the login user name and the computer name, each read from Environment on every call.
''' </summary>
Module ClassNetwork

    ''' <summary>
    ''' ログインユーザー名を取得
    ''' </summary>
    Public Function getUserName() As String
        Return Environment.UserName
    End Function

    ''' <summary>
    ''' コンピューター名を取得
    ''' </summary>
    Public Function getComputerName() As String
        Return Environment.MachineName
    End Function
End Module
