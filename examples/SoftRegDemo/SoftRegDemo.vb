''' <summary>
''' A short run of SoftRegAPI against the web stand-in (App.config points it at 127.0.0.1:8765):
''' signs in, reads the wealth, tries each AppRegWebServerAPI call and a registration, then shows
''' SoftReg_Form.
''' </summary>
Module SoftRegDemo
    Sub Main()
        Dim retMsg As String = ""
        Console.WriteLine("登录：" & LoginHelper.DoLogin("demo", "demo-password", retMsg) & " " & retMsg)

        Dim gold As Double
        Console.WriteLine("财富值：" & New UserGoldPanel().DoGetGold(gold, retMsg) & " " & gold & " " & retMsg)

        Dim api As New AppRegWebServerAPI()
        Dim user As String = LoginHelper.GetLocalUserName()
        Dim enpwd As String = LoginHelper.GetLocalEnpwd()
        Console.WriteLine("isAppRegged: " & api.isAppRegged(user, enpwd, "SoftRegDemo"))
        Console.WriteLine("AppReg: " & api.AppReg(user, enpwd, "SoftRegDemo", "10"))
        Console.WriteLine("GetFunGold: " & api.GetFunGold(user, enpwd, "1"))
        Console.WriteLine("isFunBuyed: " & api.isFunBuyed(user, enpwd, "1"))
        Console.WriteLine("FunBuy: " & api.FunBuy(user, enpwd, "1"))

        SoftRegHelper.InitSoftReg("SoftRegDemo", "1.0")
        Console.WriteLine("注册：" & SoftRegHelper.GetSoftRegUility().DoReg("demo", "SN-DEMO", retMsg) & " " & retMsg)
        Console.WriteLine(SoftRegHelper.GetSoftRegDetailInfo())
        System.Windows.Forms.Application.Run(New SoftReg_Form("http://127.0.0.1:8765/help", "http://127.0.0.1:8765/help", "演示"))
    End Sub
End Module
