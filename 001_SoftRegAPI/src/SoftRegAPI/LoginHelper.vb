Namespace SoftRegAPI
''' <summary>
''' The signed-in user of this machine: the user name and encrypted password that the sign-in
''' server accepted, kept through RegistryHelper for later calls to AppRegWebServerAPI.
''' </summary>
Public Class LoginHelper
    Private Shared m_RegSectionName As String = "VelnoMex"

    Public Shared Function isLocalLogin() As Boolean
        Return GetLocalUserName() <> "" And GetLocalEnpwd() <> ""
    End Function

    Public Shared Function GetLocalUserName() As String
        Return RegistryHelper.GetValue(m_RegSectionName, "LoginUserName", "")
    End Function

    Public Shared Function GetLocalEnpwd() As String
        Return RegistryHelper.GetValue(m_RegSectionName, "LoginEnpwd", "")
    End Function

    ''' <summary>
    ''' The user is kept only when the server's reply says "(RetOK)"; otherwise retMsg holds it.
    ''' </summary>
    Public Shared Function DoLogin(ByVal userName As String, ByVal pwd As String, ByRef retMsg As String) As Boolean
        Try
            Dim enpwd As String = New Simple3Des(userName).EncryptData(pwd)
            Dim ret As String = New AppRegWebServerAPI().DoLogin(userName, enpwd)
            If ret.IndexOf("RetOK") > 0 Then
                RegistryHelper.SetValue(m_RegSectionName, "LoginUserName", userName)
                RegistryHelper.SetValue(m_RegSectionName, "LoginEnpwd", enpwd)
                Return True
            End If
            retMsg = ret
        Catch ex As Exception
            retMsg = ex.Message
        End Try
        Return False
    End Function

    Public Shared Sub DoLogout()
        RegistryHelper.SetValue(m_RegSectionName, "LoginUserName", "")
        RegistryHelper.SetValue(m_RegSectionName, "LoginEnpwd", "")
    End Sub
End Class
End Namespace
