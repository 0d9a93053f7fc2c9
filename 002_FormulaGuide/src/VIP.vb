' Gates tool access on registration state from SoftRegHelper and opens the registration form.
Imports SoftRegAPI


Namespace FormulaGuide
Public Class VIP

    Public Shared Function isToolsPermitAvaible() As Boolean
        ' Either flag being set grants access.
        Return SoftRegHelper.g_isReg Or SoftRegHelper.g_isInProbation
    End Function

    Public Shared Sub ShowRegDlg()
        Dim vipForm As SoftReg_Form = New SoftReg_Form("http://www.velnomex.example", "http://www.velnomex.example/home/vip.aspx", "会员一月8元，一年只需45元（终身268元）", "升级会员（calvevo）", "感谢您的使用！会员体验期已经结束了，但不影响其他功能的使用。" & vbCrLf & vbCrLf & "我们期待您的支持！需要加入会员，请点击链接""购买页面""。")
        vipForm.Show()
    End Sub

End Class
End Namespace
