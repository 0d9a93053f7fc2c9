' A registration window that shows the purchase price, purchase and homepage links and the current
' registration state, and lets the user register with a name and serial or remove an existing
' registration. The constructor stores the URLs and texts, and Load calls RefreshRegPanel to draw
' them. Every handler gets the shared SoftRegUility object from SoftRegHelper.GetSoftRegUility and
' reads or updates flags held on SoftRegHelper. After a successful register or unregister, the
' handler updates SoftRegHelper.g_isReg and calls RefreshRegPanel to redraw.
Namespace SoftRegAPI
Public Class SoftReg_Form
    Private m_HomePageUrl As String = "http://www.softreg.example"
    Private m_BuyUrl As String = "http://shop.softreg.example/item.htm?id=1000000000"
    Private m_BuyPriceInfo As String = ""
    Private m_Title As String = "软件注册"
    Private m_BuyIntroduce As String = "感谢您的使用！本软件的试用期已经结束了，我们期待您的支持！" + vbCrLf + vbCrLf + "需要购买注册，请点击链接""购买页面""。了解我们，请点击""主页"""

    ''' <summary>
    ''' These values are displayed only when Load runs RefreshRegPanel, so they must be set here
    ''' before the form is shown.
    ''' </summary>
    Public Sub New(ByVal HomePageUrl As String, ByVal BuyUrl As String, ByVal BuyPriceInfo As String, Optional ByVal _Title As String = "软件注册", Optional ByVal BuyIntroduce As String = "感谢您的使用！本软件的试用期已经结束了，我们期待您的支持！" + vbCrLf + vbCrLf + "需要购买注册，请点击链接""购买页面""。了解我们，请点击""主页""")
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_HomePageUrl = HomePageUrl
        m_BuyUrl = BuyUrl
        m_BuyPriceInfo = BuyPriceInfo
        m_Title = _Title
        m_BuyIntroduce = BuyIntroduce
    End Sub

    Private Sub SoftReg_Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshRegPanel()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' On Error Resume Next swallows any failure from Process.Start, for example an invalid
        ' URL, so the click then does nothing visible.
        On Error Resume Next
        System.Diagnostics.Process.Start(m_BuyUrl)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        On Error Resume Next
        System.Diagnostics.Process.Start(m_HomePageUrl)
    End Sub

    ''' <summary>
    ''' Opens the same purchase URL as LinkLabel1.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        System.Diagnostics.Process.Start(m_BuyUrl)
    End Sub

    Public Sub RefreshRegPanel()
        On Error Resume Next
        Dim sVersionStr As String = SoftRegHelper.m_APPVersionStr
        Dim pSoftRegUility As SoftRegUility = SoftRegHelper.GetSoftRegUility()
        Label1.Text = "购买路由器软件 现用版本: " + sVersionStr
        Label2.Text = m_BuyPriceInfo
        Me.Text = m_Title

        ' The introduction text appears only when the trial is over and the software is
        ' unregistered. A user still in the trial gets the detail info instead.
        If (pSoftRegUility.isInProbation() = False And pSoftRegUility.isReg() = False) Then
            lbl_regStat.Text = m_BuyIntroduce
        Else
            lbl_regStat.Text = SoftRegHelper.GetSoftRegDetailInfo()
        End If

        ' Which panel is visible depends only on isReg, not on the trial state. An unregistered
        ' user in the trial still sees the machine registration panel.
        If pSoftRegUility.isReg() = False Then
            Me.p_MachineReg.Visible = True
            Me.p_Unreg.Visible = False
        Else
            Me.p_MachineReg.Visible = False
            Me.p_Unreg.Visible = True
            Dim pRegName As String = ""
            Dim pRegSerial As String = ""
            ' GetRegInfo fills both strings by reference, but only the name is displayed.
            pSoftRegUility.GetRegInfo(pRegName, pRegSerial)

            Me.lbl_reginfo.Text = "已被""" + pRegName + """注册"
        End If
    End Sub

    Private Sub btn_checkJuanZhen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_checkJuanZhen.Click
        On Error Resume Next

        ' Only the serial is checked for being empty. An empty user name is passed on, trimmed, to
        ' DoReg.
        If SerialNumberTextBox.Text.Length = 0 Then
            MsgBox("提交信息不完整", MsgBoxStyle.OkOnly, SoftRegHelper.m_AppName)
            Exit Sub
        End If

        Dim retMsg As String = ""
        Dim pSoftRegUility As SoftRegUility = SoftRegHelper.GetSoftRegUility()
        Dim bRegOk As Boolean = False
        ' DoReg fills retMsg by reference, and that text is appended to the failure message.
        bRegOk = pSoftRegUility.DoReg(tb_UserName.Text.Trim(), SerialNumberTextBox.Text.Trim(), retMsg)
        If bRegOk = True Then
            Me.p_MachineReg.Visible = False
            ' The result is stored in the shared flag so other code can read the registration
            ' state without calling DoReg again.
            SoftRegHelper.g_isReg = True

            MsgBox("注册成功，软件可继续使用", MsgBoxStyle.OkOnly, SoftRegHelper.m_AppName)
            RefreshRegPanel()
        Else
            MsgBox("注册失败" + retMsg, MsgBoxStyle.OkOnly, SoftRegHelper.m_AppName)
        End If
    End Sub

    Private Sub btn_unReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_unReg.Click
        On Error Resume Next

        Dim retMsg As String = ""
        Dim pSoftRegUility As SoftRegUility = SoftRegHelper.GetSoftRegUility()
        Dim bUnRegOk As Boolean = False
        bUnRegOk = pSoftRegUility.UnReg(retMsg)
        If bUnRegOk = True Then
            ' RefreshRegPanel, called below, sets the panel visibility again from isReg.
            Me.p_MachineReg.Visible = False
            SoftRegHelper.g_isReg = False

            MsgBox("反注册成功，软件可继续使用", MsgBoxStyle.OkOnly, SoftRegHelper.m_AppName)
            RefreshRegPanel()
        Else
            MsgBox("反注册失败" + retMsg, MsgBoxStyle.OkOnly, SoftRegHelper.m_AppName)
        End If
    End Sub
End Class
End Namespace
