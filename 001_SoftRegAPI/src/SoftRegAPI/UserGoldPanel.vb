Imports System.Globalization

Namespace SoftRegAPI
''' <summary>
''' Shows the signed-in user's wealth, read from the sign-in server.
''' </summary>
Public Class UserGoldPanel
    Inherits UserControl

    ''' <summary>
    ''' The label starts at "--" and changes only when DoGetGold succeeds, so a failed refresh
    ''' leaves the last value shown.
    ''' </summary>
    Private WithEvents lbl_Gold As New Label With {.AutoSize = True, .Location = New Point(3, 6), .Text = "财富值：--"}
    Private WithEvents lnk_Refresh As New LinkLabel With {.AutoSize = True, .Location = New Point(170, 6), .Text = "刷新"}

    Public Sub New()
        Controls.Add(lbl_Gold)
        Controls.Add(lnk_Refresh)
    End Sub

    ''' <summary>
    ''' The server answers "(RetOK)" followed by the wealth; any other reply is returned in st.
    ''' </summary>
    Public Function DoGetGold(ByRef gold As Double, ByRef st As String) As Boolean
        ' Without a stored user name and encrypted password there is nothing to send, so the
        ' server is never called.
        If Not LoginHelper.isLocalLogin() Then
            st = "未登录"
            Return False
        End If
        Try
            Dim ret As String = New AppRegWebServerAPI().GetGold(LoginHelper.GetLocalUserName(), LoginHelper.GetLocalEnpwd())
            ' The test needs "RetOK" past index 0, which the "(" of "(RetOK)" gives.
            If ret.IndexOf("RetOK") > 0 Then
                ' The wealth is the text after the first ")", parsed with invariant culture so "."
                ' is the decimal point; e.g. "(RetOK)12.5" gives 12.5. A tail that is not a number
                ' throws, and the Catch puts that message in st.
                gold = Double.Parse(ret.Substring(ret.IndexOf(")") + 1), CultureInfo.InvariantCulture)
                lbl_Gold.Text = "财富值：" + gold.ToString()
                Return True
            End If
            st = ret
        Catch ex As Exception
            st = ex.Message
        End Try
        Return False
    End Function

    Private Sub lnk_Refresh_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnk_Refresh.LinkClicked
        Dim st As String = ""
        ' gold is passed a literal 0, so the value only reaches the label; st carries the reason
        ' shown when the call fails.
        If Not DoGetGold(0, st) Then MsgBox("获取财富值出错了：" + st, MsgBoxStyle.OkOnly, "财富值")
    End Sub
End Class
End Namespace
