Namespace SoftRegAPI
''' <summary>
''' The registration state of the running program. InitSoftReg is called once at start with the
''' program's name and version; the flags are then read by the program and by SoftReg_Form.
''' </summary>
Public Class SoftRegHelper
    Public Shared m_AppName As String = ""
    Public Shared m_APPVersionStr As String = ""
    Public Shared g_isReg As Boolean = False
    Public Shared g_isInProbation As Boolean = False
    Private Shared m_SoftRegUility As SoftRegUility

    Public Shared Sub InitSoftReg(ByVal appName As String, ByVal versionStr As String)
        m_AppName = appName
        m_APPVersionStr = versionStr
        m_SoftRegUility = New SoftRegUility(appName)
        g_isReg = m_SoftRegUility.isReg()
        g_isInProbation = m_SoftRegUility.isInProbation()
    End Sub

    Public Shared Function GetSoftRegUility() As SoftRegUility
        Return m_SoftRegUility
    End Function

    ''' <summary>
    ''' Registered to whom, the trial days left, or the trial over.
    ''' </summary>
    Public Shared Function GetSoftRegDetailInfo() As String
        Dim pName As String = ""
        Dim pSerial As String = ""
        If m_SoftRegUility.GetRegInfo(pName, pSerial) Then
            Return "已注册，注册用户：" + pName
        End If
        Dim remainDays As Integer = m_SoftRegUility.GetProbationRemainDays()
        If remainDays > 0 Then
            Return "试用期剩余 " + remainDays.ToString() + " 天"
        End If
        Return "试用期已结束"
    End Function
End Class
End Namespace
