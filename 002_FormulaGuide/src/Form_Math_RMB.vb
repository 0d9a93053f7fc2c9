Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_Math_RMB

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Range = Textbox_rng1.GetRange
        Dim rng3 As Range = Textbox_rng3.GetRange
        If rng1 Is Nothing Then MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng3 Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        ' Only the top-left cells are compared and used.
        If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        rng1 = rng1.Cells(1, 1)
        rng3 = rng3.Cells(1, 1)

        ' The source loses its "$" so the formula shifts when it is copied.
        Dim a As String = SheetPrefix(rng1, rng3) & rng1.Address.Replace("$", "")
        Backup_Sheet.Backup_RngValue(rng3)
        ' Yuan from the whole part; jiao and fen from the amount in fen, rounded, or 整 when both are zero.
        rng3.Formula = String.Format("=IF({0}<0,""负"","""")&TEXT(INT(ABS({0})),""[DBNum2]"")&""元""&IF(MOD(ROUND(ABS({0})*100,0),100)=0,""整"",TEXT(INT(MOD(ROUND(ABS({0})*100,0),100)/10),""[DBNum2]"")&""角""&TEXT(MOD(ROUND(ABS({0})*100,0),10),""[DBNum2]"")&""分"")", a)
        Backup_Sheet.Backup_DoOK("金额转人民币大写")

        rng3.Select()
        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
