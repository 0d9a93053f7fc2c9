' Builds an IFERROR formula in a destination cell that wraps a reference to a chosen source cell,
' using the formula box's expression as the fallback. On load, the source box is preset to Excel's
' active cell. The confirm button checks both ranges, saves the destination's prior content,
' writes the formula and selects the result.
Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_Logic_IfError

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myExp1 As String = TextBox_Formula1.GetExp(False)

        Dim rngA As Range = Textbox_rng1.GetRange()
        Dim rng3 As Range = Textbox_rng3.GetRange()

        If rngA Is Nothing Then
            MSGTT("请先选择一个要判断的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        If rng3 Is Nothing Then
            MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' External addresses include workbook and sheet, so the same address on another sheet is
        ' still accepted.
        If rngA.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' Only the top-left cell of each selection is used.
        rngA = rngA.Cells(1, 1)
        rng3 = rng3.Cells(1, 1)

        ' Runs before the write, so it captures the cell's content before the formula replaces it.
        Backup_Sheet.Backup_RngValue(rng3)
        ' Removing "$" makes the reference relative: source $B$3 with fallback 0 gives
        ' =IFERROR(B3, 0), after any SheetPrefix text.
        rng3.Formula = "=IFERROR(" & SheetPrefix(rngA, rng3) & rngA.Address(, , XlReferenceStyle.xlA1).Replace("$", "") & ", " & myExp1 & ")"
        Backup_Sheet.Backup_DoOK("判断单元格中公式是否错误")

        rng3.Select()
        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub


    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
