Imports System.Text
Imports System.Net
Imports System.Web
Imports System.IO
Imports SoftRegAPI

Namespace FormulaGuide
''' <summary>
''' Shared entry points for paid server functions, one per function, each forwarding a fixed
''' function key and a Chinese description to one routine that asks the server for an app code while
''' reporting the wealth-value cost; the outcome comes back as a Boolean, with the text in rlt.
''' </summary>
Public Class VipGolden

    ''' <summary>
    ''' Each wrapper passes the caller's remaining value, cost and count through unchanged, and only
    ''' the key and description differ; on True rlt holds the code from the server, on False it
    ''' holds a message to show.
    ''' </summary>
    Public Shared Function GetAppCodeAndCost_IDCard(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("IDCard", "身份证实名认证查询", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_Bank(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("Bank", "银行卡信息查询", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_BankFour(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("BankFour", "银行卡四元素查询", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_KuaiDi(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("KuaiDi", "快递查询", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_IP(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("IP", "IP查询", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_Phone(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("Phone", "手机三要素查询", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_OCR(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("OCR", "百度OCR识别", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_YoudaoTranslate(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("YoudaoTranslate", "有道翻译", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_BaiduTranslate(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("BaiduTranslate", "百度翻译", remainGolden, costGolden, count, rlt)
    End Function

    Public Shared Function GetAppCodeAndCost_MachineTranslate(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("MachineTranslate", "机器翻译，文本翻译（百度）", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_AddressParse(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("AddressParse", "地址解析-腾讯云", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_AddressParseBaidu(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("AddressParseBaidu", "地址解析-百度云", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_IDCardBJHL365(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        Return _GetAppCodeAndCost("IDCardBJHL365", "身份证信息查询-北京互联三六五-腾讯云", remainGolden, costGolden, count, rlt)
    End Function
    Public Shared Function GetAppCodeAndCost_GPT(remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        ' The key sent is "chatgpt", not the method's suffix, so renaming this wrapper leaves the
        ' request unchanged.
        Return _GetAppCodeAndCost("chatgpt", "AI助手", remainGolden, costGolden, count, rlt)
    End Function

    ''' <summary>
    ''' Checks the local login, reads the stored user name and encoded password, posts them with the
    ''' cost details, then splits the reply into success with a code or failure with text.
    ''' </summary>
    Private Shared Function _GetAppCodeAndCost(funName As String, funDescription As String, remainGolden As Double, costGolden As Double, count As Integer, ByRef rlt As String) As Boolean
        ' Without a local login no request is made, and rlt gets the not-logged-in message.
        If LoginHelper.isLocalLogin() = False Then
            rlt = "未登录"
            Return False
        End If
        Dim readUsername As String = LoginHelper.GetLocalUserName()
        Dim readEnpwd As String = LoginHelper.GetLocalEnpwd()
        Try
            Dim GoldenAPI As New GoldenPostAPI()


            ' The info text joins the description, count and cost, e.g. IP with count 3 and cost
            ' 1.5 gives "使用IP查询（数量：3），消耗财富值：1.5"; the numbers are formatted by ToString under the
            ' current culture.
            Dim codeFromServer As String = GoldenAPI.GetAppCode(funName, readUsername, readEnpwd, remainGolden, costGolden, count, "使用" & funDescription & "（数量：" & count.ToString & "），消耗财富值：" & costGolden.ToString)
            If codeFromServer Is Nothing Then
                rlt = "无法连接服务器，请检查网络或联系我们！" & vbCrLf & Err().Description
                Return False
            Else
                ' The test is > 0, so the marker counts only when at least one character comes
                ' before it; e.g. "(RetOK)ABC123" gives index 1 and is a success.
                If codeFromServer.IndexOf("RetOK") > 0 Then
                    ' Everything after the first ")" is the code, so "(RetOK)ABC123" yields
                    ' "ABC123"; if there is no ")" IndexOf gives -1 and Substring(0) returns the
                    ' whole reply.
                    rlt = codeFromServer.Substring(codeFromServer.IndexOf(")") + 1)
                    Return True
                Else
                    ' Any other reply, such as server error text, is handed back as-is for
                    ' display.
                    rlt = codeFromServer
                End If
                Return False
            End If
        Catch ex As Exception
            rlt = "执行过程出现异常：" & ex.Message
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Sends one form-encoded POST per call to a fixed URL and returns the reply body as text.
    ''' </summary>
    Private Class GoldenPostAPI
        Private ServerURL As String = "http://www.velnomex.com/vip/golden/AppFunction.aspx"

        Function GetAppCode(funName As String, userName As String, enpwd As String, remainGolden As Double, costGolden As Double, count As Integer, info As String) As String
            ' Every field is UTF-8 URL-encoded, so the Chinese info text and any symbols in the
            ' name or password survive the form body.
            Dim strAPI As String = "action=GetAppCode&funName=" & HttpUtility.UrlEncode(funName, Encoding.UTF8) & "&userName=" & HttpUtility.UrlEncode(userName, Encoding.UTF8) & "&enpwd=" & HttpUtility.UrlEncode(enpwd, Encoding.UTF8) & "&remainGolden=" & HttpUtility.UrlEncode(remainGolden.ToString, Encoding.UTF8) & "&costGolden=" & HttpUtility.UrlEncode(costGolden.ToString, Encoding.UTF8) & "&count=" & HttpUtility.UrlEncode(count.ToString, Encoding.UTF8) & "&info=" & HttpUtility.UrlEncode(info, Encoding.UTF8)
            Return GetPostAPI(strAPI)
        End Function
        Private Function GetPostAPI(ByVal strRequest As String) As String
            Dim myRequest As HttpWebRequest = HttpWebRequest.Create(ServerURL)
            myRequest.UserAgent = "User-Agent:Mozilla/5.0 (Windows NT 5.1) AppleWebKit/535.1 (KHTML, like Gecko) Chrome/14.0.835.202 Safari/535.1"
            ' HTTP 1.0 without keep-alive makes each call open its own connection.
            myRequest.KeepAlive = False
            myRequest.ProtocolVersion = HttpVersion.Version10
            myRequest.ContentType = "application/x-www-form-urlencoded"
            myRequest.Method = "POST"
            myRequest.ContentLength = strRequest.Length

            ' Despite the variable name, UTF-8 is used both to encode the request and to decode
            ' the reply.
            Dim stream_GB2312 As Encoding = Encoding.UTF8
            Dim stream_requestBody As Byte() = stream_GB2312.GetBytes(strRequest)
            ' The byte length replaces the character count set above; after UrlEncode the body is
            ' ASCII, so the two are equal.
            myRequest.ContentLength = stream_requestBody.Length
            Dim myStreamGB2312 As Stream = myRequest.GetRequestStream()
            myStreamGB2312.Write(stream_requestBody, 0, stream_requestBody.Length)

            Dim myResponse As HttpWebResponse
            Try
                myResponse = myRequest.GetResponse
            Catch ex As WebException
                ' An HTTP error status still yields its body, which is returned like a normal
                ' reply and ends up in rlt through the non-RetOK path; with no response at all
                ' this is Nothing, and the next line throws into the caller's Catch.
                myResponse = ex.Response
            End Try
            Dim responseStream As Stream = myResponse.GetResponseStream
            Dim responseReader As New StreamReader(responseStream, stream_GB2312)
            Dim responseFromServer As String = responseReader.ReadToEnd
            responseReader.Close()
            responseStream.Close()
            Return responseFromServer
        End Function

    End Class
End Class
End Namespace
