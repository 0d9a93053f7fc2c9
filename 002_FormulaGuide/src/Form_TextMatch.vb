' Builds a TextMatch worksheet formula from three picked ranges: a lookup target, a lookup area
' and an output cell. Button1 checks the picks, backs up the output cell, writes the formula and
' records the backup step; Load fills the target picker with the active cell.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_TextMatch

  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    Me.Close()
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    Dim rFind As Excel.Range = Textbox_rng1.GetRange '查找目标
    Dim rArea As Excel.Range = Textbox_rng2.GetRange '查找区域
    Dim rC As Excel.Range = Textbox_rng3.GetRange '存放公式的单元格

    If rFind Is Nothing Then MSGTT("请先选择一个查找目标", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
    If rArea Is Nothing Then MSGTT("还未选择：查找区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
    If rC Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
    ' Only top-left cells are compared, using external addresses, so the same cell on another
    ' sheet is not a clash.
    If rFind.Cells(1, 1).Address(External:=True) = rC.Cells(1, 1).Address(External:=True) Or rArea.Cells(1, 1).Address(External:=True) = rC.Cells(1, 1).Address(External:=True) Then MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

    rFind = rFind.Cells(1, 1)
    rC = rC.Cells(1, 1)

    ' The backup is taken before the formula overwrites the cell.
    Backup_Sheet.Backup_RngValue(rC)

    ' Removing $ makes the target relative while the area stays absolute, e.g. target A1 and area
    ' B2:B10 give =TextMatch(A1,$B$2:$B$10), plus any sheet prefix.
    rC.Formula = "=TextMatch(" & SheetPrefix(rFind, rC) & rFind.Address.Replace("$", "") & "," & SheetPrefix(rArea, rC) & rArea.Address & ")"

    Backup_Sheet.Backup_DoOK("求文本相似度最高的文本内容")
    rC.Select()
    MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")

  End Sub

  Private Sub Form_Logic102_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Textbox_rng1.Init(xlApp.ActiveCell)

  End Sub

  Private Sub Form_Logic102_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
    Me.Button1.Focus()

  End Sub

End Class
End Namespace
