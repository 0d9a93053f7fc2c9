Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_Math_Rank

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Range = Textbox_rng1.GetRange
        Dim rng3 As Range = Textbox_rng3.GetRange
        If rng1 Is Nothing Then MSGTT("请先选择一块区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng3 Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        ' Only the top-left cells are compared.
        If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        rng3 = rng3.Cells(1, 1)

        ' The column keeps its "$" signs so every filled-down copy looks at the same cells; its
        ' first cell loses them and moves down with each copy. Both lie on one sheet and share
        ' the '[Book]Sheet'! prefix when that is not the target's sheet.
        Dim sBook As String = SheetPrefix(rng1, rng3)
        Dim a As String = sBook & rng1.Cells(1, 1).Address.Replace("$", "")
        Dim r As String = sBook & rng1.Address
        Backup_Sheet.Backup_RngValue(rng3)
        rng3.Formula = "=RANK(" & a & "," & r & ")"
        Backup_Sheet.Backup_DoOK("排名")
        rng3.Select()

        MSGTT("已录入公式到：" & rng3.Address.Replace("$", "") & "。 接下来请下拉公式即可！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.Selection)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
