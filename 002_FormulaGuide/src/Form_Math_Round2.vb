' Dialog that writes a RoundEx formula into a target cell, from a source cell and a digit count,
' after checking the inputs in a fixed order.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core

Namespace FormulaGuide
Public Class Form_Math_Round2
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim rng1 As Excel.Range = Textbox_rng1.GetRange
        Dim rng3 As Excel.Range = Textbox_rng3.GetRange
        Dim s As String = TextBox_Formula1.GetExp(False)
        ' The digit count is checked before either range, so a bad count is reported first even if
        ' no cells are chosen.
        If Not TextBox_Formula.isNumberExp(s) Then
            Comm.MSGTT("要保留的小数位数，只能是一个数字", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        If rng1 Is Nothing Then
            Comm.MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        If rng3 Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        ' External addresses include workbook and sheet, so only the very same cell is rejected,
        ' not the same address on another sheet.
        If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' Multi-cell selections are reduced to their top-left cell.
        rng1 = rng1.Cells(1, 1)
        rng3 = rng3.Cells(1, 1)

        Backup_Sheet.Backup_RngValue(rng3)
        ' Dollar signs are stripped for a relative reference; source $B$2 with count 2 gives
        ' =RoundEx(<prefix>B2,2).
        rng3.Formula = "=RoundEx(" & SheetPrefix(rng1, rng3) & rng1.Address.Replace("$", "") & "," & s & ")"
        ' Backup_DoOK is called only after the formula is set, while Backup_RngValue ran before
        ' the target was overwritten.
        Backup_Sheet.Backup_DoOK("四舍六入五留单")

        rng3.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(sender As Object, e As EventArgs) Handles Me.Load
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
