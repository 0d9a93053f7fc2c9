Imports System.Reflection
Imports WebStandIn

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The web stand-in on 127.0.0.1:8766, started once for all tests, with the settings of both parts
''' pointed at it.
''' </summary>
Public Module StandIn
    Private m_Server As StandInServer

    Public ReadOnly Property Server As StandInServer
        Get
            If m_Server Is Nothing Then
                m_Server = New StandInServer(8766)
                m_Server.Start()
                PointSettings(GetType(SoftRegAPI.SoftRegHelper), "SoftRegServerURL", "http://127.0.0.1:8766/softreg")
                PointSettings(GetType(SoftRegAPI.SoftRegHelper), "AppRegWebServerURL", "http://127.0.0.1:8766/appreg")
                PointSettings(GetType(FormulaGuide.ThisAddIn), "TipServiceUrl", "http://127.0.0.1:8766/tip")
            End If
            Return m_Server
        End Get
    End Property

    ''' <summary>Sets a part's My.Settings value in memory (Mono reads no config file of a test assembly).</summary>
    Public Sub PointSettings(ByVal typeInPart As Type, ByVal name As String, ByVal url As String)
        Dim settingsType As Type = typeInPart.Assembly.GetType("My.MySettings")
        DirectCast(settingsType.GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)(name) = url
    End Sub

    Public Sub SetGold(ByVal userName As String, ByVal gold As String)
        Using wc As New Net.WebClient()
            wc.UploadValues("http://127.0.0.1:8766/setgold", New Specialized.NameValueCollection From {{"userName", userName}, {"gold", gold}})
        End Using
    End Sub
End Module

''' <summary>
''' Answers the message boxes that the code under test shows while it runs: each one's text is
''' kept in Texts and it is closed with the given answer.
''' </summary>
Public Class MsgBoxAnswer
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    Private WithEvents m_Timer As New Timer With {.Interval = 50}
    Private m_Answer As DialogResult

    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK)
        m_Answer = answer
        m_Timer.Start()
    End Sub

    Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = m_Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Stop()
        m_Timer.Dispose()
    End Sub
End Class

''' <summary>
''' One Excel stand-in with FormulaGuide loaded by the VSTO stand-in, as Excel loads it.
''' </summary>
Public Module AddInHost
    Private m_App As Excel.Application
    Public AddIn As Microsoft.Office.Tools.AddInBase

    Public ReadOnly Property App As Excel.Application
        Get
            If m_App Is Nothing Then
                StandIn.Server.ToString()
                m_App = New Excel.Application()
                m_App.Workbooks.Add()
                AddIn = Microsoft.Office.Tools.AddInLoader.Load("FormulaGuide.ThisAddIn", m_App)
            End If
            Return m_App
        End Get
    End Property

    ''' <summary>A new workbook's first sheet, active.</summary>
    Public Function NewSheet() As Excel.Worksheet
        Return App.Workbooks.Add().Worksheets(1)
    End Function
End Module

Public Module FormFinder
    ''' <summary>A designer's Friend control, found by its Name.</summary>
    Public Function Ctl(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True).Single(), T)
    End Function
End Module
