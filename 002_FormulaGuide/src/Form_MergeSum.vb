Imports Microsoft.Office.Interop

Namespace FormulaGuide
Public Class Form_MergeSum

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng As Excel.Range = Me.Textbox_rng1.GetRange
        Dim rngMerge As Excel.Range = Me.Textbox_rng2.GetRange
        Dim rngSave As Excel.Range = Me.Textbox_rng3.GetRange

        If rng Is Nothing Then Comm.MSGTT("请先选择一个区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rngMerge Is Nothing Then Comm.MSGTT("还未选择：参考合并单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rngSave Is Nothing Then Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        ' Only top-left cells are compared, so an overlapping target that starts elsewhere still
        ' passes.
        If rng.Cells(1, 1).Address(External:=True) = rngSave.Cells(1, 1).Address(External:=True) Then Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        If rng.Row <> rngMerge.Row Then
            If MsgBox("求和区域与参考的合并单元格不在同一行上,是否继续", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        ' From here on, only the top-left cell of each pick is used.
        rng = rng.Cells(1, 1)
        rngMerge = rngMerge.Cells(1, 1)
        rngSave = rngSave.Cells(1, 1)

        '备份 Backup 
        Backup_Sheet.Backup_RngValue(rngSave)

        ' Dollar signs are stripped so the formula holds relative references, e.g.
        ' =MergeSum(A4,B4). An address on another sheet than the target's gets its '[Book]Sheet'!
        ' prefix. The old value must be backed up before this write so it can be undone.
        rngSave.Formula = "=MergeSum(" & SheetPrefix(rng, rngSave) & rng.Address.Replace("$", "") & "," & SheetPrefix(rngMerge, rngSave) & rngMerge.Address.Replace("$", "") & ")"

        '备份 
        Backup_Sheet.Backup_DoOK("合并单元格求和")
        rngSave.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub
    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初始化 Init
        Me.Textbox_rng1.Init(GLB.xlApp.Selection)
    End Sub
    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Button1.Focus()
    End Sub
End Class
End Namespace
