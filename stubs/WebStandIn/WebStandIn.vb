' Stand-in for the web services that can't be had here, on 127.0.0.1 only:
'   /softreg  the licence server (SoftRegWebServerAPI): always refuses, with its reason.
'   /appreg   the sign-in and wealth server (AppRegWebServerAPI): accepts a sign-in and answers
'             unpaid: zero wealth, nothing registered or bought.
'   /setgold  a test's own call that sets a user's wealth (userName, gold).
'   /tip      the help-address service: answers a help page address for ?id= or ?formname=.
'   /help     that help page.
' Replies follow the form the callers parse: "(RetOK)data"; anything else is a refusal.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Web

Namespace WebStandIn
Public Class StandInServer
    Private m_Listener As New HttpListener
    Private m_Port As Integer
    Private m_Gold As New Dictionary(Of String, String)
    ''' <summary>Path and query of every request, oldest first.</summary>
    Public ReadOnly Requests As New List(Of String)

    Public Sub New(ByVal port As Integer)
        m_Port = port
        m_Listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
    End Sub

    Public Sub Start()
        m_Listener.Start()
        Dim t As New Thread(AddressOf Listen)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub [Stop]()
        m_Listener.Close()
    End Sub

    Private Sub Listen()
        While m_Listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = m_Listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Dim reply As String
            Using sr As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                SyncLock Requests
                    Requests.Add(ctx.Request.Url.PathAndQuery)
                End SyncLock
                reply = Answer(ctx.Request.Url.AbsolutePath, HttpUtility.ParseQueryString(ctx.Request.Url.Query), HttpUtility.ParseQueryString(sr.ReadToEnd()))
            End Using
            Dim bys As Byte() = Encoding.UTF8.GetBytes(reply)
            ctx.Response.ContentType = If(ctx.Request.Url.AbsolutePath = "/help", "text/html; charset=utf-8", "text/plain; charset=utf-8")
            ctx.Response.OutputStream.Write(bys, 0, bys.Length)
            ctx.Response.Close()
        End While
    End Sub

    Private Function Answer(ByVal path As String, ByVal query As Specialized.NameValueCollection, ByVal form As Specialized.NameValueCollection) As String
        Select Case path
            Case "/softreg"
                Return "授权服务器拒绝了请求：此服务器不发放注册"
            Case "/setgold"
                SyncLock m_Gold
                    m_Gold(form("userName")) = form("gold")
                End SyncLock
                Return "(RetOK)"
            Case "/tip"
                Return "http://127.0.0.1:" & m_Port & "/help?name=" & HttpUtility.UrlEncode(If(query("formname"), query("id")))
            Case "/help"
                Return "<html><body><h1>" & HttpUtility.HtmlEncode(query("name")) & "</h1><p>帮助</p></body></html>"
            Case "/appreg"
                Return AnswerAppReg(form)
        End Select
        Return "无此服务"
    End Function

    Private Function AnswerAppReg(ByVal form As Specialized.NameValueCollection) As String
        Select Case form("action")
            Case "dologin"
                If form("userName_Phone") = "" Or form("enpwd") = "" Then Return "用户名或密码为空"
                Return "(RetOK)" & form("userName_Phone")
            Case "getgold"
                Dim gold As String = "0"
                SyncLock m_Gold
                    If m_Gold.ContainsKey(form("userName")) Then gold = m_Gold(form("userName"))
                End SyncLock
                Return "(RetOK)" & gold
            Case "AppIsRegged"
                Return "未注册"
            Case "AppReg", "FunBuy"
                Return "财富值不足"
            Case "GetFunGold"
                Return "无此功能"
            Case "isFunBuyed"
                Return "未购买"
        End Select
        Return "未知操作"
    End Function
End Class

Module Program
    ''' <summary>Serves on 127.0.0.1 at the port given on the command line (default 8765) until Enter.</summary>
    Sub Main(ByVal args As String())
        Dim server As New StandInServer(If(args.Length > 0, CInt(args(0)), 8765))
        server.Start()
        Console.WriteLine("WebStandIn on 127.0.0.1, Enter stops it")
        If Console.ReadLine() Is Nothing Then Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
End Namespace
