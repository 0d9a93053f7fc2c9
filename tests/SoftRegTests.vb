Imports System.Globalization
Imports SoftRegAPI

Public Class SoftRegTests
    ''' <summary>
    ''' A GUID-based name gives each test its own registry values with no FirstRunDate, so
    ''' InitSoftReg starts a new trial and resets SoftRegHelper's shared flags.
    ''' </summary>
    Private Shared Function NewApp() As String
        Dim appName As String = "SoftRegTest" + Guid.NewGuid().ToString("N")
        SoftRegHelper.InitSoftReg(appName, "1.0")
        Return appName
    End Function

    <Fact>
    Public Sub SoftRegForm_ShowsTrialState()
        NewApp()
        Using f As New SoftReg_Form("http://127.0.0.1:8766/help", "http://127.0.0.1:8766/help", "价格")
            f.Show()
            Assert.Equal("试用期剩余 30 天", Ctl(Of Label)(f, "lbl_regStat").Text)
            Assert.True(Ctl(Of Panel)(f, "p_MachineReg").Visible)
        End Using
        Assert.True(SoftRegHelper.g_isInProbation)
    End Sub

    <Fact>
    Public Sub Register_RefusedByLicenceServer_ShowsReason()
        Dim appName As String = NewApp()
        Dim before As Integer = StandIn.Server.Requests.Count
        ' MsgBoxAnswer's timer records and closes each message box, so PerformClick returns
        ' instead of waiting on a modal box.
        Using f As New SoftReg_Form("", "", ""), answer As New MsgBoxAnswer()
            f.Show()
            Ctl(Of TextBox)(f, "tb_UserName").Text = "张三"
            Ctl(Of TextBox)(f, "SerialNumberTextBox").Text = "SN-0001"
            Ctl(Of Button)(f, "btn_checkJuanZhen").PerformClick()
            Assert.Equal({"注册失败授权服务器拒绝了请求：此服务器不发放注册"}, answer.Texts)
        End Using
        ' The register click must reach /softreg, and the refusal must leave the app unregistered
        ' with no RegInfo written.
        Assert.Equal("/softreg", StandIn.Server.Requests.Last())
        Assert.False(SoftRegHelper.GetSoftRegUility().isReg())
        Assert.Equal("", RegistryHelper.GetValue(appName, "RegInfo", ""))
    End Sub

    <Fact>
    Public Sub Register_EmptySerial_RefusedWithoutCall()
        NewApp()
        ' An unchanged request count afterwards shows the incomplete form was refused before any
        ' server call.
        Dim before As Integer = StandIn.Server.Requests.Count
        Using f As New SoftReg_Form("", "", ""), answer As New MsgBoxAnswer()
            f.Show()
            Ctl(Of TextBox)(f, "tb_UserName").Text = "张三"
            Ctl(Of Button)(f, "btn_checkJuanZhen").PerformClick()
            Assert.Equal({"提交信息不完整"}, answer.Texts)
        End Using
        Assert.Equal(before, StandIn.Server.Requests.Count)
    End Sub

    <Fact>
    Public Sub Trial_EndsAfterItsDays()
        Dim appName As String = NewApp()
        ' A first run 29 days ago leaves 30 − 29 = 1 day; 30 days ago leaves none. The invariant
        ' yyyy-MM-dd keeps the date readable in any culture, and InitSoftReg must run again to
        ' recompute the flags.
        RegistryHelper.SetValue(appName, "FirstRunDate", Date.Today.AddDays(-29).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))
        SoftRegHelper.InitSoftReg(appName, "1.0")
        Assert.True(SoftRegHelper.g_isInProbation)
        Assert.Equal("试用期剩余 1 天", SoftRegHelper.GetSoftRegDetailInfo())

        RegistryHelper.SetValue(appName, "FirstRunDate", Date.Today.AddDays(-30).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))
        SoftRegHelper.InitSoftReg(appName, "1.0")
        Assert.False(SoftRegHelper.g_isInProbation)
        Assert.False(SoftRegHelper.g_isReg)
        Assert.Equal("试用期已结束", SoftRegHelper.GetSoftRegDetailInfo())
        ' The five-argument constructor shows its passed status text in lbl_regStat instead of the
        ' trial state.
        Using f As New SoftReg_Form("", "", "", "软件注册", "试用期已经结束")
            f.Show()
            Assert.Equal("试用期已经结束", Ctl(Of Label)(f, "lbl_regStat").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SignIn_ThenWealth_IsUnpaidUntilATestSetsIt()
        Dim st As String = ""
        Dim userName As String = "user" + Guid.NewGuid().ToString("N")
        ' Starts the server and points the settings at it before the login call needs them.
        StandIn.Server.ToString()
        Assert.True(LoginHelper.DoLogin(userName, "secret", st), st)
        Assert.True(LoginHelper.isLocalLogin())
        Assert.Equal(userName, LoginHelper.GetLocalUserName())
        ' The stored password must not be the plain text that was typed.
        Assert.NotEqual("secret", LoginHelper.GetLocalEnpwd())

        Dim gold As Double = -1
        Using panel As New UserGoldPanel()
            Assert.True(panel.DoGetGold(gold, st), st)
            ' A new user's gold reads 0 until SetGold posts a value to /setgold.
            Assert.Equal(0.0, gold)
            StandIn.SetGold(userName, "12.5")
            Assert.True(panel.DoGetGold(gold, st), st)
            Assert.Equal(12.5, gold)
        End Using
        LoginHelper.DoLogout()
        ' After logout the gold query fails and st carries the not-signed-in message.
        Assert.False(New UserGoldPanel().DoGetGold(gold, st))
        Assert.Equal("未登录", st)
    End Sub

    <Fact>
    Public Sub SignIn_WrongReply_LeavesSignedOut()
        ' Logs out first so a login left by an earlier test cannot make isLocalLogin true.
        LoginHelper.DoLogout()
        StandIn.Server.ToString()
        Dim st As String = ""
        Assert.False(LoginHelper.DoLogin("", "secret", st))
        Assert.Equal("用户名或密码为空", st)
        Assert.False(LoginHelper.isLocalLogin())
    End Sub

    <Fact>
    Public Sub RegistryHelper_KeyNotYetMade_GivesDefault()
        ' A fresh name means the key was never created, so both overloads, with and without a
        ' subkey, fall back to the given default.
        Dim appName As String = "SoftRegTest" + Guid.NewGuid().ToString("N")
        Assert.Equal("默认", RegistryHelper.GetValue(appName, "LoginUserName", "默认"))
        Assert.Equal("默认", RegistryHelper.GetValue(appName, "sub", "LoginUserName", "默认"))
    End Sub

    <Fact>
    Public Sub Simple3Des_RoundTrip()
        Dim des As New Simple3Des("key")
        Dim enc As String = des.EncryptData("注册信息 abc")
        Assert.NotEqual("注册信息 abc", enc)
        ' A second instance built with the same key string must decrypt what the first encrypted.
        Assert.Equal("注册信息 abc", New Simple3Des("key").DecryptData(enc))
    End Sub

    <Fact>
    Public Sub ClientPC_WithoutWmi_AnswersUnknow()
        ' The expected text is spelled exactly as GetCpuID returns it when WMI cannot be queried.
        Assert.Equal("Unknow", New ClientPC().GetCpuID())
    End Sub
End Class
