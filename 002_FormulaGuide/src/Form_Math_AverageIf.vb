Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_Math_AverageIf

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Range = Textbox_rng1.GetRange
        Dim rng2 As Range = Textbox_rng2.GetRange
        Dim rng3 As Range = Textbox_rng3.GetRange
        If rng1 Is Nothing Then MSGTT("请先选择一块区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng2 Is Nothing Then MSGTT("还未选择：求平均区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng3 Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        ' Only the top-left cells are compared; the target may be neither range's first cell.
        If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Or rng2.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        rng3 = rng3.Cells(1, 1)

        Backup_Sheet.Backup_RngValue(rng3)
        ' Both ranges keep their "$" signs, with a '[Book]Sheet'! prefix when on another sheet; a
        ' condition such as >60 is quoted by GetExp, a number is left as it is.
        rng3.Formula = "=AVERAGEIF(" & SheetPrefix(rng1, rng3) & rng1.Address & "," & TextBox_Formula1.GetExp(False) & "," & SheetPrefix(rng2, rng3) & rng2.Address & ")"
        Backup_Sheet.Backup_DoOK("条件求平均")

        rng3.Select()
        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.Selection)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
