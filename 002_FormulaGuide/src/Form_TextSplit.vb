Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_TextSplit

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Range = Textbox_rng1.GetRange()
        Dim rng3 As Range = Textbox_rng3.GetRange()
        If rng1 Is Nothing Then MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng3 Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        ' Only the top-left cells are compared and used.
        If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        rng1 = rng1.Cells(1, 1)
        rng3 = rng3.Cells(1, 1)

        ' Each separator is widened to 100 spaces, so part n lies within the 100 characters that
        ' start at (n-1)*100+1, and TRIM removes the padding. Parts must be under 100 characters.
        Dim start As Integer = (TextBox_Num1.GetNum() - 1) * 100 + 1

        Backup_Sheet.Backup_RngValue(rng3)
        rng3.Formula = "=TRIM(MID(SUBSTITUTE(" & SheetPrefix(rng1, rng3) & rng1.Address.Replace("$", "") & "," & TextBox_Formula1.GetExp(False) & ",REPT("" "",100))," & start & ",100))"
        Backup_Sheet.Backup_DoOK("按分隔符提取第N段")

        rng3.Select()
        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
