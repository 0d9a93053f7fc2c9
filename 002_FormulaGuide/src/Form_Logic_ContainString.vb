Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
''' <summary>
''' Writes a formula into a target cell that tests whether one cell contains a given text. The click
''' handler checks the boxes and saves the target's old value, then writes the formula.
''' </summary>
Public Class Form_Logic_ContainString

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Range = Textbox_rng1.GetRange()
        Dim rng3 As Range = Textbox_rng3.GetRange()
        ' The search text comes from GetExp and becomes the first argument of FIND as it stands.
        Dim s As String = TextBox_Formula1.GetExp(False)
        If rng1 Is Nothing Then MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng3 Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        ' Only the top-left cells are compared and used.
        If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        rng1 = rng1.Cells(1, 1)
        rng3 = rng3.Cells(1, 1)

        ' If SheetPrefix adds nothing, text "ab" and source A1 give =ISNUMBER(FIND("ab",A1)). A1
        ' holding "Cab" gives TRUE, and "CAB" gives FALSE.
        Backup_Sheet.Backup_RngValue(rng3)
        ' FIND is case-sensitive and gives an error when the text is missing, so ISNUMBER turns it
        ' into TRUE or FALSE.
        rng3.Formula = "=ISNUMBER(FIND(" & s & "," & SheetPrefix(rng1, rng3) & rng1.Address.Replace("$", "") & "))"
        Backup_Sheet.Backup_DoOK("判断是否包含指定文本")

        rng3.Select()
        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    ''' <summary>
    ''' Fills in the source box from the active cell.
    ''' </summary>
    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
