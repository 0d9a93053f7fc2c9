' A dialog that writes a GetFormula worksheet formula into a target cell, pointing it at a source
' cell; the target's earlier value is backed up before the write.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_GetFormula

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim rng As Excel.Range = Textbox_rng1.GetRange()
        Dim rngF As Excel.Range = Textbox_rng3.GetRange()

        If rng Is Nothing Then
            MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        If rngF Is Nothing Then
            MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' Full external addresses are compared, so cells with the same address on another sheet or
        ' workbook still pass.
        If rng.Cells(1, 1).Address(External:=True) = rngF.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If


        rng = rng.Cells(1, 1)
        rngF = rngF.Cells(1, 1)

        ' The backup must be taken before the formula overwrites the target's value.
        Backup_Sheet.Backup_RngValue(rngF)
        ' Removing dollar signs makes the reference relative, e.g. $B$3 becomes B3, after
        ' SheetPrefix's text.
        rngF.Formula = "=GetFormula(" & SheetPrefix(rng, rngF) & rng.Address.Replace("$", "") & ")"

        Backup_Sheet.Backup_DoOK("提取公式")
        rngF.Select()
        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")

    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pre-fills the source box with the active cell.
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub

End Class
End Namespace
