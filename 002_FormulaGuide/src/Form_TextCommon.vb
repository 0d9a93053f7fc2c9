' Collects two source cells and one target cell from the form, then writes into the target a
' worksheet formula that passes both sources to TextOverlap or TextCommon, depending on the
' selected tab. The target's value is backed up before the formula is set, and the change is
' recorded afterwards.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_TextCommon

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim oRng1 As Excel.Range
        Dim oRng2 As Excel.Range
        Dim oRng3 As Excel.Range
        oRng1 = Textbox_rng1.GetRange()
        oRng2 = Textbox_rng2.GetRange()
        oRng3 = Textbox_rng3.GetRange()

        ' If any of the three picks is missing, a message is shown and nothing is written.
        If oRng1 Is Nothing Then : Comm.MSGTT("还未选择：文本1", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub : End If
        If oRng2 Is Nothing Then : Comm.MSGTT("还未选择：文本2", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub : End If

        If oRng3 Is Nothing Then : Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub : End If

        ' Only top-left cells are compared, using external addresses that include workbook and
        ' sheet, so the target cannot be either source cell.
        If oRng1.Cells(1, 1).Address(External:=True) = oRng3.Cells(1, 1).Address(External:=True) Or oRng2.Cells(1, 1).Address(External:=True) = oRng3.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' Multi-cell selections are reduced to their top-left cell.
        oRng1 = oRng1.Cells(1, 1)
        oRng2 = oRng2.Cells(1, 1)
        oRng3 = oRng3.Cells(1, 1)

        ''备份该单元格信息
        Backup_Sheet.Backup_RngValue(oRng3)


        ' Stripping "$" makes the references relative, so $A$1 becomes A1.
        If TabControl1.SelectedIndex = 0 Then
            oRng3.Formula = "=TextOverlap(" & SheetPrefix(oRng1, oRng3) & oRng1.Address().Replace("$", "") & "," & SheetPrefix(oRng2, oRng3) & oRng2.Address().Replace("$", "") & ")"
        Else
            oRng3.Formula = "=TextCommon(" & SheetPrefix(oRng1, oRng3) & oRng1.Address().Replace("$", "") & "," & SheetPrefix(oRng2, oRng3) & oRng2.Address().Replace("$", "") & ")"
        End If

        ''备份该单元格信息
        Backup_Sheet.Backup_DoOK("提取相同字符串")
        oRng3.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the first range box is pre-filled, with the active cell.
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)

    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Button1.Focus()
    End Sub

End Class
End Namespace
