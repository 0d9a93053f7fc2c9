' Writes a TextGetNum formula into a chosen target cell that points at a chosen source cell.
' Button1 checks both range boxes, wraps the formula write between two Backup_Sheet calls, then
' selects the target; Button2 closes the form.
Imports Microsoft.Office.Interop

Namespace FormulaGuide
Public Class Form_TextGetNum
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim rng As Excel.Range = Textbox_rng1.GetRange
        Dim rngr As Excel.Range = Textbox_rng3.GetRange
        If rng Is Nothing Then
            Comm.MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        If rngr Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        ' External addresses include workbook and sheet, so the same address on another sheet is
        ' allowed.
        If rng.Cells(1, 1).Address(External:=True) = rngr.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' Only the top-left cell of each range is used.
        rng = rng.Cells(1, 1)
        rngr = rngr.Cells(1, 1)
        Backup_Sheet.Backup_RngValue(rngr)
        ' Removing "$" makes the reference relative, e.g. $B$3 becomes B3.
        rngr.Formula = "=TextGetNum(" + SheetPrefix(rng, rngr) + rng.Address.Replace("$", "") + ")"
        Backup_Sheet.Backup_DoOK("提取数字")
        rngr.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")

    End Sub

    Private Sub Form_Logic102_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The source box starts at the active cell.
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
