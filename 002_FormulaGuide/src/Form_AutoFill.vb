Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_AutoFill

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Range = Textbox_rng1.GetRange()
        If rng1 Is Nothing Then MSGTT("请先选择一块区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        ' The whole range is backed up, since any of its cells may be written.
        Backup_Sheet.Backup_RngValue(rng1)
        ' Cells come row by row, so a run of blanks links each one to the cell just above it and
        ' all show the last value above the run. The first row has nothing above it to copy.
        Dim n As Integer = 0
        Dim firstRow As Integer = rng1.Row
        For Each c As Range In rng1.Cells
            If c.Row > firstRow And c.Value Is Nothing Then
                c.Formula = "=" & c.Offset(-1, 0).Address.Replace("$", "")
                n = n + 1
            End If
        Next
        Backup_Sheet.Backup_DoOK("空白单元格填充上方内容")

        rng1.Select()
        MSGTT("已填充" & n & "个空白单元格", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.Selection)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
