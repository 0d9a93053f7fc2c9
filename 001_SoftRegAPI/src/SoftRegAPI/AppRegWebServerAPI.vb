Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Web

Namespace SoftRegAPI
Public Class AppRegWebServerAPI
    ''' <summary>
    ''' Server address is read once from application settings in the constructor, so every request
    ''' from this instance posts to the same URL and a settings change needs a new instance.
    ''' </summary>
    Dim TheAppRegWebServerURL As String
    Sub New()
        TheAppRegWebServerURL = My.Settings.AppRegWebServerURL
    End Sub
    ''' <summary>
    ''' Posts a form body such as action=dologin&amp;userName_Phone=...&amp;enpwd=... and returns
    ''' the server's raw reply text unparsed, leaving its interpretation to the caller.
    ''' </summary>
    Function DoLogin(ByVal userName_Phone As String, ByVal enpwd As String) As String
        ' UrlEncode escapes characters such as &, = and non-ASCII text, so a field value cannot
        ' split the form body into extra fields.
        Dim postStr As String = "action=dologin&userName_Phone=" & HttpUtility.UrlEncode(userName_Phone, System.Text.Encoding.UTF8) & "&enpwd=" & HttpUtility.UrlEncode(enpwd, System.Text.Encoding.UTF8)
        Return myhttp_post(postStr)
    End Function
    ''' <summary>
    ''' Unlike DoLogin and isAppRegged, this request and the ones after it send the account under
    ''' the userName field rather than userName_Phone.
    ''' </summary>
    Function GetGold(ByVal userName As String, ByVal enpwd As String) As String
        Dim postStr As String = "action=getgold&userName=" & HttpUtility.UrlEncode(userName, System.Text.Encoding.UTF8) & "&enpwd=" & HttpUtility.UrlEncode(enpwd, System.Text.Encoding.UTF8)
        Return myhttp_post(postStr)
    End Function
    Function isAppRegged(ByVal userName_Phone As String, ByVal enpwd As String, ByVal AppName As String) As String
        Dim postStr As String = "action=AppIsRegged&userName_Phone=" & HttpUtility.UrlEncode(userName_Phone, System.Text.Encoding.UTF8) & "&enpwd=" & HttpUtility.UrlEncode(enpwd, System.Text.Encoding.UTF8) & "&AppName=" & HttpUtility.UrlEncode(AppName, System.Text.Encoding.UTF8)
        Return myhttp_post(postStr)
    End Function
    ''' <summary>
    ''' AppGold is sent as text, so any numeric format is left to the caller and the server.
    ''' </summary>
    Function AppReg(ByVal userName As String, ByVal enpwd As String, ByVal AppName As String, ByVal AppGold As String) As String
        Dim postStr As String = "action=AppReg&userName=" & HttpUtility.UrlEncode(userName, System.Text.Encoding.UTF8) & "&enpwd=" & HttpUtility.UrlEncode(enpwd, System.Text.Encoding.UTF8) & "&AppName=" & HttpUtility.UrlEncode(AppName, System.Text.Encoding.UTF8) & "&AppGold=" & HttpUtility.UrlEncode(AppGold, System.Text.Encoding.UTF8)
        Return myhttp_post(postStr)
    End Function
    Function GetFunGold(ByVal userName As String, ByVal enpwd As String, ByVal FunID As String) As String
        Dim postStr As String = "action=GetFunGold&userName=" & HttpUtility.UrlEncode(userName, System.Text.Encoding.UTF8) & "&enpwd=" & HttpUtility.UrlEncode(enpwd, System.Text.Encoding.UTF8) & "&FunID=" & HttpUtility.UrlEncode(FunID, System.Text.Encoding.UTF8)
        Return myhttp_post(postStr)
    End Function
    Function isFunBuyed(ByVal userName As String, ByVal enpwd As String, ByVal FunID As String) As String
        Dim postStr As String = "action=isFunBuyed&userName=" & HttpUtility.UrlEncode(userName, System.Text.Encoding.UTF8) & "&enpwd=" & HttpUtility.UrlEncode(enpwd, System.Text.Encoding.UTF8) & "&FunID=" & HttpUtility.UrlEncode(FunID, System.Text.Encoding.UTF8)
        Return myhttp_post(postStr)
    End Function
    Function FunBuy(ByVal userName As String, ByVal enpwd As String, ByVal FunID As String) As String
        Dim postStr As String = "action=FunBuy&userName=" & HttpUtility.UrlEncode(userName, System.Text.Encoding.UTF8) & "&enpwd=" & HttpUtility.UrlEncode(enpwd, System.Text.Encoding.UTF8) & "&FunID=" & HttpUtility.UrlEncode(FunID, System.Text.Encoding.UTF8)
        Return myhttp_post(postStr)
    End Function

    ''' <summary>
    ''' Every public request goes through here: it sends postStr as the body of one POST to the
    ''' configured URL and returns the whole response body decoded as UTF-8.
    ''' </summary>
    Private Function myhttp_post(ByVal postStr As String) As String
        '创建http_request请求 
        Dim httpRequest = DirectCast(WebRequest.Create(TheAppRegWebServerURL), HttpWebRequest)
        '请求头 
        httpRequest.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; MyIE2)"
        httpRequest.KeepAlive = True
        ' 以form表单方式
        httpRequest.ContentType = "application/x-www-form-urlencoded"
        httpRequest.Method = "POST"
        httpRequest.ContentLength = postStr.Length
        '调用writer 输出请求实体内容
        '发起http请求 
        Dim bys As Byte() = Encoding.UTF8.GetBytes(postStr)
        ' The header must match the number of bytes actually written, so this byte count replaces
        ' the character count set above.
        httpRequest.ContentLength = bys.Length
        ' Getting the request stream opens the connection, so the body has to be written before
        ' GetResponse is called.
        Dim newStream As System.IO.Stream = httpRequest.GetRequestStream()

        newStream.Write(bys, 0, bys.Length)
        '获取http_response响应 
        Dim netResponse As HttpWebResponse

        ' An HTTP error status raises WebException, and its attached response is read the same way
        ' below, so the caller gets the error body as text instead of an exception.
        Try
            netResponse = httpRequest.GetResponse
        Catch ex As System.Net.WebException
            netResponse = DirectCast(ex.Response, HttpWebResponse)

        End Try

        Dim receiveStream As Stream = netResponse.GetResponseStream()
        Dim reader As New StreamReader(receiveStream, Encoding.UTF8)
        Dim out = reader.ReadToEnd()
        reader.Close()
        receiveStream.Close()
        Return out
    End Function

End Class
End Namespace
