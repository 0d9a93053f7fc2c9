' Supports ribbon help in two ways. It asks a web tip service for a help address by control id or
' by form name and opens that address in the browser, and it keeps per-control and global tip
' flags in the registry. ShowCtrlHelp chains GetHelpUrl_ByControlID, ToWebUri and Process.Start,
' and its Boolean result reports whether it handled the request. Control labels are read from the
' customUI resource by a recursive XML walk, and GetAllForms uses reflection to list the form
' names that MyForm sends as help keys.
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Imports System.IO

Namespace FormulaGuide
Public Class Tip
    ''' <summary>
    ''' Registry section that holds the per-control first-use flags ("Tips") and the global switch
    ''' ("Tips_All").
    ''' </summary>
    Private Shared m_RegSectionName As String = "VelnoMex"
    ''' <summary>
    ''' Returns False without doing anything unless Comm.IsCtrlON() is True. Otherwise it returns
    ''' True whether or not a page was opened, and any errors along the way are skipped.
    ''' </summary>
    Public Shared Function ShowCtrlHelp(control As IRibbonControl) As Boolean
        On Error Resume Next
        If Comm.IsCtrlON() Then
            Dim m_Url As String = GetHelpUrl_ByControlID(control.Id)
            Dim m_Uri As Uri = ToWebUri(m_Url)
            If m_Url = "" OrElse m_Uri Is Nothing Then
                Comm.MSGTT("没有找到相关帮助", MsgBoxStyle.Information, "公式向导")
                Return True
            End If
            Process.Start(m_Uri.AbsoluteUri)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Same checks as in MyForm: only absolute http and https addresses are returned, and anything
    ''' else gives Nothing.
    ''' </summary>
    Private Shared Function ToWebUri(url As String) As Uri
        Dim m_Uri As Uri = Nothing
        If String.IsNullOrEmpty(url) OrElse Not Uri.TryCreate(url.Trim(), UriKind.Absolute, m_Uri) Then
            Return Nothing
        End If
        If m_Uri.Scheme = Uri.UriSchemeHttp OrElse m_Uri.Scheme = Uri.UriSchemeHttps Then
            Return m_Uri
        End If
        Return Nothing
    End Function
    Public Shared Sub ShowHelp(control As IRibbonControl)
        On Error Resume Next
        Exit Sub
        Dim id As String = control.Id
        Dim lab As String = ""
        Dim m_tipProess As System.Diagnostics.Process
        Dim m_HelpUrl As String = ""

        '是否开启tip提示
        If Not ReadIsEnableAllTip() Then
            Exit Sub
        End If

        '先记录标识,再是否第一次使用这个功能
        If ReadIsFunFirst(id) Then
            WriteIsFunFirst(id, False)
        Else
            Exit Sub
        End If

        lab = GetControlLabel(id)
        If lab = "" Then
            Exit Sub
        End If
        lab = lab & "-演示动画"
        m_HelpUrl = GetHelpUrl_ByControlID(id)
        If m_HelpUrl = "" Then
            Exit Sub
        End If

        '开启提示程序，参数: ID 标题 请求地址
        Dim m_tipExeFile As String = Path.Combine(GLB.AppPath, "Tools\tip\tip.exe")
        '选关闭已经启动同路径的程序
        Dim m_prosses As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName("tip")
        If m_prosses.Length > 0 Then
            For Each ipro As System.Diagnostics.Process In m_prosses
                If ipro.StartInfo.FileName = m_tipExeFile Then
                    ipro.Kill()
                End If
            Next
        End If

        m_tipProess = New System.Diagnostics.Process()
        m_tipProess.StartInfo.FileName = m_tipExeFile
        m_tipProess.StartInfo.Arguments = " VelnoMex " + id + "  """ + lab + """  """ + m_HelpUrl + """"
        m_tipProess.Start()
    End Sub

    ''' <summary>
    ''' Parses the ribbon XML resource on every call. Returns "" when no element matches or parsing
    ''' fails.
    ''' </summary>
    Private Shared Function GetControlLabel(id As String) As String
        On Error Resume Next
        Dim lab As String = ""
        Dim m_doc As New Xml.XmlDocument
        m_doc.LoadXml(My.Resources.customUI)
        lab = GetControlLabel_R(m_doc, id)
        m_doc = Nothing
        Return lab
    End Function
    ''' <summary>
    ''' Depth-first search. A node matches only if it has both an id and a label and its id equals
    ''' the argument exactly. Otherwise its children are searched before its later siblings, so the
    ''' first match in document order wins.
    ''' </summary>
    Private Shared Function GetControlLabel_R(root As Xml.XmlNode, id As String) As String
        On Error Resume Next
        For Each subNode As Xml.XmlNode In root.ChildNodes
            If Not subNode.Attributes("id") Is Nothing And Not subNode.Attributes("label") Is Nothing Then
                If subNode.Attributes("id").Value Is Nothing Then
                Else
                    If subNode.Attributes("id").Value = id Then
                        Return subNode.Attributes("label").Value
                    End If

                End If
            End If
            Dim lab As String = GetControlLabel_R(subNode, id)
            If lab <> "" Then
                Return lab
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The service's reply body is returned as the help address. If the request fails or exceeds
    ''' the 600 ms timeout, Source is never assigned and Nothing comes back, which compares equal to
    ''' "" in the caller's check.
    ''' </summary>
    Private Shared Function GetHelpUrl_ByControlID(id As String) As String
        On Error Resume Next
        Dim m_Url As String = My.Settings.TipServiceUrl + "?id=" + id
        Dim request As System.Net.HttpWebRequest
        request = System.Net.WebRequest.Create(m_Url)

        request.Timeout = 600
        Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim hwr As System.Net.HttpWebResponse = request.GetResponse
        Dim sr As System.IO.Stream = hwr.GetResponseStream
        '用正确编码得到网页内容
        Dim reader As New StreamReader(sr, encoding)
        Dim Source As String = reader.ReadToEnd
        reader.Close()
        sr.Close()

        Return Source
    End Function

    ''' <summary>
    ''' Same request as by control id, but keyed by form name and with a 2 second timeout. On
    ''' failure the preset empty result is returned.
    ''' </summary>
    Public Shared Function GetHelpUrl_ByFormName(formName As String) As String
        On Error Resume Next
        Dim m_Url As String = My.Settings.TipServiceUrl + "?formname=" + formName
        Dim m_result As String = ""
        Dim request As System.Net.HttpWebRequest
        request = System.Net.WebRequest.Create(m_Url)

        request.Timeout = 2000
        Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim hwr As System.Net.HttpWebResponse = request.GetResponse
        Dim sr As System.IO.Stream = hwr.GetResponseStream
        '用正确编码得到网页内容
        Dim reader As New StreamReader(sr, encoding)
        m_result = reader.ReadToEnd
        reader.Close()
        sr.Close()

        Return m_result
    End Function
    ''' <summary>
    ''' A missing entry means first use (True). Values are written with Boolean.ToString, e.g.
    ''' "False", which Convert.ToBoolean reads back. An unparsable value makes the Return fail, so
    ''' the function falls through to its default of False.
    ''' </summary>
    Public Shared Function ReadIsFunFirst(controlID As String) As Boolean
        On Error Resume Next
        Dim v As String = RegistryHelper.GetValue(m_RegSectionName, "Tips", controlID, "")
        If v = "" Then
            Return True
        End If
        Return Convert.ToBoolean(v)
    End Function
    Public Shared Function WriteIsFunFirst(controlID As String, isFirst As Boolean) As Boolean
        On Error Resume Next
        Return RegistryHelper.SetValue(m_RegSectionName, "Tips", controlID, isFirst.ToString())
    End Function

    ''' <summary>
    ''' Tips are on by default when no entry exists; parsing follows the same rules as
    ''' ReadIsFunFirst.
    ''' </summary>
    Public Shared Function ReadIsEnableAllTip() As Boolean
        On Error Resume Next
        Dim v As String = RegistryHelper.GetValue(m_RegSectionName, "Tips_All", "isOn", "")
        If v = "" Then
            Return True
        End If
        Return Convert.ToBoolean(v)
    End Function
    Public Shared Function WriteEnableAllTip(b As Boolean) As Boolean
        On Error Resume Next
        Return RegistryHelper.SetValue(m_RegSectionName, "Tips_All", "isOn", b.ToString())
    End Function

    ''' <summary>
    ''' Creates an instance of each exported type whose direct base is MyForm or Form, reads its
    ''' Name, and disposes it at once; types that fail to construct are skipped. Deeper subclasses
    ''' are not matched because BaseType is compared exactly.
    ''' </summary>
    Public Shared Sub GetAllForms()
        Dim m_Forms As New List(Of String)

        Dim m_asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

        Dim formTypes As Type() = m_asm.GetExportedTypes
        Dim i As Integer
        For i = 0 To formTypes.Length - 1

            If formTypes(i).BaseType Is GetType(FormulaGuide.MyForm) Then
                Try
                    Dim fm As FormulaGuide.MyForm = Activator.CreateInstance(formTypes(i))
                    Using fm
                        m_Forms.Add(fm.Name)
                    End Using

                Catch ex As Exception

                End Try
            End If

            If formTypes(i).BaseType Is GetType(System.Windows.Forms.Form) Then
                Try
                    Dim fm As System.Windows.Forms.Form = Activator.CreateInstance(formTypes(i))
                    Using fm
                        m_Forms.Add(fm.Name)
                    End Using

                Catch ex As Exception

                End Try
            End If
        Next

        Dim m_filename As String = "D:\VelnoMex_Forms1.txt"
        ' The list file is overwritten, with one form name per line in the order the assembly
        ' reports its types.
        Using sw As StreamWriter = New StreamWriter(m_filename, False)
            For Each sitem As String In m_Forms
                sw.WriteLine(sitem)
            Next
        End Using

    End Sub

End Class
End Namespace
