' Dialog that writes an =FgColor formula into an output cell, referring to a source cell, with the
' write placed between Backup_Sheet calls.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_GetFgColor

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim rng As Excel.Range
        Dim rngOut As Excel.Range
        rng = Textbox_rng1.GetRange
        rngOut = Textbox_rng3.GetRange
        If rng Is Nothing Then
            MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
        ElseIf rngOut Is Nothing Then
            MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
        ElseIf rng.Cells(1, 1).Address(External:=True) = rngOut.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
        Else
            ' Only the top-left cell of each range is used, so a source of B2:D5 gives
            ' =FgColor(B2).
            rng = rng.Cells(1, 1)
            rngOut = rngOut.Cells(1, 1)
            ' The output cell's value is backed up before the formula overwrites it.
            Backup_Sheet.Backup_RngValue(rngOut)
            ' Removing the $ signs makes the reference relative.
            rngOut.Formula = "=FgColor(" + SheetPrefix(rng, rngOut) + rng.Address.Replace("$", "") + ")"
            Backup_Sheet.Backup_DoOK("提取字体颜色")
            rngOut.Select()
            MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
        End If
    End Sub

    Private Sub Form_Logic102_Load(sender As Object, e As EventArgs) Handles Me.Load
        '从模块变量中获取Excel应用程序
        Textbox_rng1.Init(xlApp.ActiveCell) '把活动单元格填入
    End Sub

    Private Sub Form_Logic102_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
