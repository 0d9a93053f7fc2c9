Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
''' <summary>
''' Writes a RANDBETWEEN formula using two typed bounds into a target cell; there is no source
''' range.
''' </summary>
Public Class Form_Math_Rand

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The bounds are read as Integer and checked before the target range.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim nMin As Integer = TextBox_Num1.GetNum
        Dim nMax As Integer = TextBox_Num2.GetNum
        Dim rng3 As Range = Textbox_rng3.GetRange
        ' Equal bounds pass this check; for example, 5 and 5 always yield 5.
        If nMin > nMax Then MSGTT("最小值不能大于最大值", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng3 Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        rng3 = rng3.Cells(1, 1)

        Backup_Sheet.Backup_RngValue(rng3)
        ' For example, -3 and 6 give =RANDBETWEEN(-3,6). The cell draws a new value on every
        ' recalculation.
        rng3.Formula = "=RANDBETWEEN(" & nMin & "," & nMax & ")"
        Backup_Sheet.Backup_DoOK("随机整数")

        rng3.Select()
        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    ''' <summary>
    ''' This form has no Load handler, so no box is preloaded from the selection.
    ''' </summary>
    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
