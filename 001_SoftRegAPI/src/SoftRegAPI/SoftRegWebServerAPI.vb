' Sends registration and unregistration requests for a serial number, under an application name
' and user, to the server URL given at construction, and returns the server's reply text. SoftReg
' and SoftUnReg build a form-encoded body that differs in the Type field (1 or 0) and in whether a
' cpuid is included. Both hand that body to PostWebRequest, which performs the HTTP POST.
Imports System.Web
Imports System
Imports System.IO
Imports System.Net
Imports System.Text

Namespace SoftRegAPI
Public Class SoftRegWebServerAPI

    ''' <summary>
    ''' Endpoint that every request posts to; only the constructor sets it.
    ''' </summary>
    Private RegApiWebServerUrl As String = ""
    Public Sub New(ByVal _ServerURL As String)
        RegApiWebServerUrl = _ServerURL
    End Sub

    Public Function SoftReg(ByVal webSerPwd As String, ByVal AppName As String, ByVal userName As String, ByVal sn As String, ByVal cpuid As String) As String

        ' SN and cpuid are URL-encoded as UTF-8, so an & or = inside them stays part of the value
        ' instead of starting another field.
        Dim strParam As String = "webSerPwd=" + webSerPwd + "&AppName=" + AppName + "&Type=1" + "&UserName=" + userName + "&SN=" + HttpUtility.UrlEncode(sn, System.Text.Encoding.UTF8) + "&cpuid=" + HttpUtility.UrlEncode(cpuid, System.Text.Encoding.UTF8)

        Return PostWebRequest(strParam)

    End Function


    Public Function SoftUnReg(ByVal webSerPwd As String, ByVal AppName As String, ByVal userName As String, ByVal sn As String) As String

        Dim strParam As String = "webSerPwd=" + webSerPwd + "&AppName=" + AppName + "&Type=0" + "&UserName=" + userName + "&SN=" + HttpUtility.UrlEncode(sn, System.Text.Encoding.UTF8)

        Return PostWebRequest(strParam)
    End Function
    Private Function PostWebRequest(ByVal postData As String) As String

        Dim httpReq As HttpWebRequest = WebRequest.Create(RegApiWebServerUrl)
        httpReq.UserAgent = "Dot Net Browser 1.0"
        httpReq.KeepAlive = True
        httpReq.ContentType = "application/x-www-form-urlencoded"
        httpReq.Method = "POST"

        Dim sendStr As String = postData

        httpReq.ContentLength = sendStr.Length

        Dim en As System.Text.Encoding
        en = System.Text.Encoding.UTF8

        Dim bytes1 As Byte() = en.GetBytes(sendStr)

        ' The header must match the UTF-8 byte count, not the character count. For example, ten
        ' characters with one two-byte character give 11.
        httpReq.ContentLength = bytes1.Length

        Dim reqStream As Stream = httpReq.GetRequestStream
        reqStream.Write(bytes1, 0, bytes1.Length)
        Dim HttpWResp As HttpWebResponse
        Try
            HttpWResp = httpReq.GetResponse

        Catch e As WebException

            ' An HTTP error status raises a WebException, and taking its Response lets the
            ' server's error body be read and returned like a normal reply.
            HttpWResp = e.Response
        End Try

        Dim getstream As Stream = HttpWResp.GetResponseStream
        Dim sr As StreamReader = New StreamReader(getstream, en)

        ' The body is decoded as UTF-8 whatever charset the server declares.
        Dim readstr As String = sr.ReadToEnd


        sr.Close()
        getstream.Close()

        Return readstr


    End Function
End Class
End Namespace
