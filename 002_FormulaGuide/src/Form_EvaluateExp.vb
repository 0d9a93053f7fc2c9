' Writes an EvaluateExp worksheet formula into a target cell that points at a chosen source cell.
' On load, the source picker is seeded with the active cell. The OK click checks both pickers,
' backs up the target, writes the formula and then confirms the backup.
Option Explicit On

Imports System.Windows.Forms
Imports Microsoft.Office.Interop

Namespace FormulaGuide
Public Class Form_EvaluateExp

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '描述：根据表单的内容，生成公式

        Dim rngf As Excel.Range = Textbox_rng1.GetRange() '公式中引用了该单元格
        Dim rngR As Excel.Range = Textbox_rng3.GetRange() '将公式存入该单元格
        If rngf Is Nothing Then
            MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        If rngR Is Nothing Then
            MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        ' Only top-left cells are compared, with their book and sheet, so the same address on
        ' another sheet is taken.
        If rngf.Cells(1, 1).Address(External:=True) = rngR.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If

        ' A multi-cell pick is cut down to its top-left cell, so only one formula is written.
        rngf = rngf.Cells(1, 1)
        rngR = rngR.Cells(1, 1)
        ' The target's prior value is saved before the write, and Backup_DoOK afterwards closes
        ' that step under a label.
        Backup_Sheet.Backup_RngValue(rngR)

        ' Stripping "$" gives a relative reference, e.g. "$B$3" becomes "B3", so the reference
        ' shifts when the formula is copied.
        rngR.Formula = "=EvaluateExp(" & SheetPrefix(rngf, rngR) & rngf.Address().Replace("$", "") & ")"

        Backup_Sheet.Backup_DoOK("表达式转计算结果")
        rngR.Select()

        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the source picker is preset here.
        Textbox_rng1.Init(xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
