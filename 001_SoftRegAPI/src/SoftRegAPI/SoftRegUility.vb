Imports System.Globalization

Namespace SoftRegAPI
''' <summary>
''' The trial and the registration of one program. The trial counts ProbationDays from the first
''' run, whose date is kept through RegistryHelper. The registration is kept encrypted with a key
''' tied to this machine's CPU id, so a copy taken to another machine reads as unregistered.
''' </summary>
Public Class SoftRegUility
    Public Const ProbationDays As Integer = 30
    ' The licence server's password is handed out with the server; none ships with the library.
    Private m_WebSerPwd As String = ""
    Private m_AppName As String
    Private m_CpuID As String

    Public Sub New(ByVal appName As String)
        m_AppName = appName
        m_CpuID = New ClientPC().GetCpuID()
    End Sub

    ''' <summary>
    ''' The first call records today as the first run. An unreadable date counts as a trial over.
    ''' </summary>
    Public Function GetProbationRemainDays() As Integer
        Dim firstRun As String = RegistryHelper.GetValue(m_AppName, "FirstRunDate", "")
        If firstRun = "" Then
            firstRun = Date.Today.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
            RegistryHelper.SetValue(m_AppName, "FirstRunDate", firstRun)
        End If
        Dim firstDate As Date
        If Not Date.TryParseExact(firstRun, "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, firstDate) Then
            Return 0
        End If
        Return ProbationDays - CInt((Date.Today - firstDate).TotalDays)
    End Function

    Public Function isInProbation() As Boolean
        Return GetProbationRemainDays() > 0
    End Function

    Public Function isReg() As Boolean
        Return GetRegInfo("", "")
    End Function

    ''' <summary>
    ''' False when nothing is stored or the stored text does not decrypt with this machine's key.
    ''' </summary>
    Public Function GetRegInfo(ByRef name As String, ByRef serial As String) As Boolean
        Try
            Dim regInfo As String = RegistryHelper.GetValue(m_AppName, "RegInfo", "")
            If regInfo = "" Then Return False
            Dim parts As String() = New Simple3Des(m_AppName + m_CpuID).DecryptData(regInfo).Split(vbTab)
            If parts.Length <> 2 Then Return False
            name = parts(0)
            serial = parts(1)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The registration is stored only when the licence server accepts it; otherwise retMsg holds
    ''' the server's reply.
    ''' </summary>
    Public Function DoReg(ByVal userName As String, ByVal serial As String, ByRef retMsg As String) As Boolean
        Try
            Dim ret As String = New SoftRegWebServerAPI(My.Settings.SoftRegServerURL).SoftReg(m_WebSerPwd, m_AppName, userName, serial, m_CpuID)
            If ret.IndexOf("RetOK") > 0 Then
                RegistryHelper.SetValue(m_AppName, "RegInfo", New Simple3Des(m_AppName + m_CpuID).EncryptData(userName + vbTab + serial))
                Return True
            End If
            retMsg = ret
        Catch ex As Exception
            retMsg = ex.Message
        End Try
        Return False
    End Function

    Public Function UnReg(ByRef retMsg As String) As Boolean
        Dim pName As String = ""
        Dim pSerial As String = ""
        If Not GetRegInfo(pName, pSerial) Then
            retMsg = "未注册"
            Return False
        End If
        Try
            Dim ret As String = New SoftRegWebServerAPI(My.Settings.SoftRegServerURL).SoftUnReg(m_WebSerPwd, m_AppName, pName, pSerial)
            If ret.IndexOf("RetOK") > 0 Then
                RegistryHelper.SetValue(m_AppName, "RegInfo", "")
                Return True
            End If
            retMsg = ret
        Catch ex As Exception
            retMsg = ex.Message
        End Try
        Return False
    End Function
End Class
End Namespace
