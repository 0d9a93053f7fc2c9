' Writes a MergeCellsCount formula into a target cell that points at a chosen source cell, with an
' undo backup. Load fills the source box with the active cell. Button1 checks both picks, keeps
' only their top-left cells, backs up the target, writes the formula, then commits the backup.
Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_MergeCellsCount
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim rng As Range = Textbox_rng1.GetRange()
        Dim rngR As Range = Textbox_rng3.GetRange()
        If rng Is Nothing Then
            Comm.MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        If rngR Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        ' The External addresses include the workbook and sheet, so the same address on another
        ' sheet still counts as a different cell.
        If rng.Cells(1, 1).Address(External:=True) = rngR.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        rng = rng.Cells(1, 1) : rngR = rngR.Cells(1, 1)

        Backup_Sheet.Backup_RngValue(rngR)
        ' Removing "$" makes the reference relative: a source of $B$3 gives
        ' "=MergeCellsCount(B3)", after any SheetPrefix text.
        rngR.Formula = "=MergeCellsCount(" & SheetPrefix(rng, rngR) & rng.Address.Replace("$", "") & ")"

        ' Called only after the formula is written.
        Backup_Sheet.Backup_DoOK("合并单元格求个数")
        rngR.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
