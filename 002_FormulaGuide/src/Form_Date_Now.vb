' Puts =NOW() into the chosen target cell, so it shows the current date and time and changes as
' the sheet recalculates. The write sits between Backup_Sheet calls, then the cell is selected and
' a message confirms it.
Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_Date_Now

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng3 As Range = Textbox_rng3.GetRange()
        If rng3 Is Nothing Then
            MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        ' A target of several cells still gets just one formula, in its top-left cell.
        rng3 = rng3.Cells(1, 1)

        Backup_Sheet.Backup_RngValue(rng3)
        rng3.Formula = "=NOW()"
        Backup_Sheet.Backup_DoOK("当前日期和时间")

        rng3.Select()
        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    ' With no source cell, the active cell is offered as the target.
    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng3.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
