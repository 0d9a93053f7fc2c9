Namespace SoftRegAPI
''' <summary>
''' Shows the signed-in user with a link to sign out, or a link to sign in.
''' </summary>
Public Class UserLoginPanel
    Inherits UserControl

    Private WithEvents lbl_User As New Label With {.AutoSize = True, .Location = New Point(3, 8)}
    Private WithEvents lnk_Login As New LinkLabel With {.AutoSize = True, .Location = New Point(170, 8)}

    Public Sub New()
        Controls.Add(lbl_User)
        Controls.Add(lnk_Login)
        ' Called from the constructor so the panel shows the stored sign-in state as soon as it is
        ' created.
        RefreshPanel()
    End Sub

    ''' <summary>
    ''' Reads only the values kept through LoginHelper, so it reflects the stored state and makes no
    ''' server check.
    ''' </summary>
    Public Sub RefreshPanel()
        If LoginHelper.isLocalLogin() Then
            lbl_User.Text = "用户：" + LoginHelper.GetLocalUserName()
            lnk_Login.Text = "退出"
        Else
            lbl_User.Text = "未登录"
            lnk_Login.Text = "登录"
        End If
    End Sub

    Private Sub lnk_Login_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnk_Login.LinkClicked
        ' One link both signs in and signs out, chosen by the stored state; the text set by
        ' RefreshPanel tells the user which.
        If LoginHelper.isLocalLogin() Then
            LoginHelper.DoLogout()
        Else
            Dim userName As String = InputBox("帐户（手机号或用户名）", "登录")
            ' A blank account name, which InputBox also gives on Cancel, ends here without
            ' contacting the server or refreshing.
            If userName = "" Then Exit Sub
            Dim pwd As String = InputBox("密码", "登录")
            Dim retMsg As String = ""
            If Not LoginHelper.DoLogin(userName, pwd, retMsg) Then
                MsgBox("登录失败" + retMsg, MsgBoxStyle.OkOnly, "登录")
            End If
        End If
        ' Runs after either branch, including a failed sign-in, so the label and link text match
        ' what is stored.
        RefreshPanel()
    End Sub
End Class
End Namespace
