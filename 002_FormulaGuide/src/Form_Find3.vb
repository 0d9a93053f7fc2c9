Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_Find3

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Range = Textbox_rng1.GetRange
        Dim rng2 As Range = Textbox_rng2.GetRange
        Dim rng4 As Range = Textbox_rng4.GetRange
        Dim rng3 As Range = Textbox_rng3.GetRange
        If rng1 Is Nothing Then MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng2 Is Nothing Then MSGTT("还未选择：查找区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng4 Is Nothing Then MSGTT("还未选择：返回区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng3 Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        ' Only the top-left cells are compared.
        Dim sTar As String = rng3.Cells(1, 1).Address(External:=True)
        If rng1.Cells(1, 1).Address(External:=True) = sTar Or rng2.Cells(1, 1).Address(External:=True) = sTar Or rng4.Cells(1, 1).Address(External:=True) = sTar Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        rng1 = rng1.Cells(1, 1)
        rng3 = rng3.Cells(1, 1)

        ' MATCH finds the value's place in the lookup range and INDEX takes the same place in the
        ' result range, so the result may lie left of the lookup column. The value loses its "$";
        ' both ranges keep them, with a '[Book]Sheet'! prefix when on another sheet.
        Backup_Sheet.Backup_RngValue(rng3)
        rng3.Formula = "=INDEX(" & SheetPrefix(rng4, rng3) & rng4.Address & ",MATCH(" & SheetPrefix(rng1, rng3) & rng1.Address.Replace("$", "") & "," & SheetPrefix(rng2, rng3) & rng2.Address & ",0))"
        Backup_Sheet.Backup_DoOK("反向查找")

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
