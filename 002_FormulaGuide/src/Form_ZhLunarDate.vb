' Writes a ZhLunarDate worksheet formula into a chosen target cell, taking an optional source cell
' as its argument. On load the source box is seeded with the active cell. Button1 then checks the
' target, backs up its value, writes the formula, commits the backup and selects the result.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_ZhLunarDate

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Excel.Range = Me.Textbox_rng1.GetRange
        Dim rng3 As Excel.Range = Me.Textbox_rng3.GetRange

        If rng3 Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        If Not rng1 Is Nothing Then
            ' The external addresses include workbook and sheet, so the same address on another
            ' sheet is still allowed.
            If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
                Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
                Return
            End If
        End If

        ' Only the top-left cell of a multi-cell target receives the formula.
        rng3 = rng3.Cells(1, 1)
        ' The target's current value is recorded before the formula overwrites it.
        Backup_Sheet.Backup_RngValue(rng3)

        ' With no source, the formula is written with no argument.
        If rng1 Is Nothing Then
            rng3.Formula = "=ZhLunarDate()"
        Else
            rng1 = rng1.Cells(1, 1)
            ' Removing "$" makes the reference relative, e.g. $B$2 becomes B2, giving
            ' =ZhLunarDate(B2) after whatever prefix SheetPrefix returns.
            rng3.Formula = "=ZhLunarDate(" & SheetPrefix(rng1, rng3) & rng1.Address(ReferenceStyle:=Excel.XlReferenceStyle.xlA1).Replace("$", "") & ")"
        End If

        Backup_Sheet.Backup_DoOK("阳历转农历")

        rng3.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub
    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Button1.Focus()
    End Sub
End Class
End Namespace
