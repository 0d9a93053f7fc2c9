' Fills a single row or column with sequence-number formulas by checking the chosen range and
' writing one MAX formula, anchored on the cell before the range, to all its cells at once.
Imports Microsoft.Office.Interop

Namespace FormulaGuide
Public Class Form_FillNum

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng As Excel.Range = Textbox_rng1.GetRange
        If rng Is Nothing Then
            Comm.MSGTT("请先选择一个区域", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If

        If rng.Cells.Count >= 65536 Then
            Comm.MSGTT("选择的区域太大", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If

        If rng.Columns.Count <> 1 And rng.Rows.Count <> 1 Then
            Comm.MSGTT("请选择单行或者单列", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If


        ' And binds tighter than Or, so this rejects a column starting in row 1 or a row starting
        ' in column 1, where the offset below would leave the sheet.
        If rng.Columns.Count = 1 And rng.Cells(1, 1).row = 1 Or
           rng.Rows.Count = 1 And rng.Cells(1, 1).column = 1 Then
            Comm.MSGTT("请不要选择第一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If

        Dim cel As Excel.Range

        ' A single cell counts as a column, so its reference cell is the one above it.
        If rng.Columns.Count = 1 Then
            cel = rng.Cells(1, 1).offset(-1, 0)
        Else
            cel = rng.Cells(1, 1).offset(0, -1)
        End If

        Backup_Sheet.Backup_RngValue(rng)
        GLB.xlApp.ErrorCheckingOptions.EmptyCellReferences = False '关闭检查

        ' For A2:A5 this gives =max($A$1:A1)+1, and Excel shifts the relative end for each cell,
        ' so A3 gets max($A$1:A2)+1 and the numbers climb by one.
        rng.Formula = "=max(" & cel.address & ":" & cel.address.Replace("$", "") & ")+1"
        Backup_Sheet.Backup_DoOK("填充序号")

        rng.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")

    End Sub

    Private Sub Form_Logic102_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Textbox_rng1.Init(GLB.xlApp.Selection)

    End Sub

    Private Sub Form_Logic102_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Button1.Focus() '/设置焦点
    End Sub
End Class
End Namespace
