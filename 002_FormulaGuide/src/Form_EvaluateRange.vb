' A dialog that writes an EvaluateRange formula into a chosen target cell, pointing at a chosen
' source cell, after checking both cells were picked and differ, with a backup taken around the
' write.
Imports Microsoft.Office.Interop

Namespace FormulaGuide
Public Class Form_EvaluateRange
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' 获取控件中的单元格
        Dim rng As Excel.Range
        Dim aimRng As Excel.Range
        rng = Textbox_rng1.GetRange()
        aimRng = Textbox_rng3.GetRange()

        ' 检查单元格格式合法性
        '正确性检查
        If rng Is Nothing Then
            Call Comm.MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        If aimRng Is Nothing Then
            Call Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' External addresses include the workbook and sheet, so the same address on two different
        ' sheets is not rejected.
        If rng.Cells(1, 1).Address(External:=True) = aimRng.Cells(1, 1).Address(External:=True) Then
            Call Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' 赋值为单个格
        rng = rng.Cells(1, 1)
        aimRng = aimRng.Cells(1, 1)
        ' 备份环境
        Call Backup_Sheet.Backup_RngValue(aimRng)
        ' Removing "$" makes the reference relative, e.g. source $B$3 gives "=EvaluateRange(" &
        ' SheetPrefix(...) & "B3)".
        aimRng.Formula = "=EvaluateRange(" & SheetPrefix(rng, aimRng) & rng.Address().Replace("$", "") & ")"
        ' 备份启用
        Call Backup_Sheet.Backup_DoOK("表达式中的单元格转成对应数值")
        aimRng.Select()

        ' 提示
        Call Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Only the source box is prefilled, with the active cell; the target box starts empty.
        Textbox_rng1.Init(xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Button1.Focus()
    End Sub
End Class
End Namespace
