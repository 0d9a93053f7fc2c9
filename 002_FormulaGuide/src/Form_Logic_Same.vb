Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
''' <summary>
''' Writes an IF formula into a target cell that labels two cells as the same or different. The
''' click handler checks three boxes and rejects a target on either source's top-left cell, then
''' saves the target's old value and writes the formula.
''' </summary>
Public Class Form_Logic_Same

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Range = Textbox_rng1.GetRange()
        Dim rng2 As Range = Textbox_rng2.GetRange()
        Dim rng3 As Range = Textbox_rng3.GetRange()
        If rng1 Is Nothing Then MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        ' Checked between the first cell and the target, so the messages follow the box order.
        If rng2 Is Nothing Then MSGTT("还未选择：单元格2", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng3 Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        ' The target must differ from both sources; only top-left cells are compared.
        If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Or rng2.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        rng1 = rng1.Cells(1, 1)
        ' Each source is cut down to one cell, so the comparison is between two single values.
        rng2 = rng2.Cells(1, 1)
        rng3 = rng3.Cells(1, 1)

        ' If SheetPrefix adds nothing, A1 and B1 give =IF(A1=B1,...). The number 1 and the text
        ' "1" still count as different.
        Backup_Sheet.Backup_RngValue(rng3)
        ' "=" ignores case, so "abc" and "ABC" count as the same.
        rng3.Formula = "=IF(" & SheetPrefix(rng1, rng3) & rng1.Address.Replace("$", "") & "=" & SheetPrefix(rng2, rng3) & rng2.Address.Replace("$", "") & ",""相同"",""不同"")"
        Backup_Sheet.Backup_DoOK("判断两个单元格是否相同")

        rng3.Select()
        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    ''' <summary>
    ''' Fills in the first cell's box from the active cell.
    ''' </summary>
    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
