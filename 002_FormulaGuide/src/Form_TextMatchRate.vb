' Dialog that writes a TextMatchRate worksheet formula into a chosen cell, comparing the texts of
' two other chosen cells. Three range textboxes supply the cells; Button1 checks them, saves the
' target with Backup_RngValue, writes the formula, then calls Backup_DoOK.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_TextMatchRate
    '退出
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim Rng1 As Excel.Range = Textbox_rng1.GetRange
        Dim Rng2 As Excel.Range = Textbox_rng2.GetRange
        Dim rng3 As Excel.Range = Textbox_rng3.GetRange
        If Rng1 Is Nothing Then
            MSGTT("还未选择：文本1", vbOKOnly, "公式向导")
            Exit Sub
        End If
        If Rng2 Is Nothing Then
            MSGTT("还未选择：文本2", vbOKOnly, "公式向导")
            Exit Sub
        End If
        If rng3 Is Nothing Then
            MSGTT("请先选择一个存放公式的单元格", vbOKOnly, "公式向导")
            Exit Sub
        End If
        ' Compares external addresses of the top-left cells, so the workbook and sheet must also
        ' match for a clash to count.
        If Rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Or Rng2.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", vbOKOnly, "公式向导")
            Exit Sub
        End If
        ' From here only the top-left cell of each selection is used.
        Rng1 = Rng1.Cells(1, 1)
        Rng2 = Rng2.Cells(1, 1)
        rng3 = rng3.Cells(1, 1)
        Backup_RngValue(rng3) '先备份
        ' Removing "$" makes references relative, e.g. $A$1 becomes A1.
        rng3.Formula = "=TextMatchRate(" + SheetPrefix(Rng1, rng3) + Rng1.Address().Replace("$", "") + "," + SheetPrefix(Rng2, rng3) + Rng2.Address().Replace("$", "") + ")"
        ' Runs only after the formula is written, once the backup is taken.
        Backup_DoOK("比较文本相似度")
        rng3.Select()
        MSGTT("公式设置完成！", vbOKOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Starts text 1 at the active cell.
        Textbox_rng1.Init(xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub

End Class
End Namespace
