Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
''' <summary>
''' Builds a VLOOKUP formula in one target cell from a lookup-value cell, a table range and a column
''' number. The click handler checks every input and saves the target's old value, then writes the
''' formula and tells the user to fill it down.
''' </summary>
Public Class Form_Find1

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Range = Textbox_rng1.GetRange
        Dim rng2 As Range = Textbox_rng2.GetRange
        Dim rng3 As Range = Textbox_rng3.GetRange
        Dim n As Integer = TextBox_Num1.GetNum
        If rng1 Is Nothing Then MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng2 Is Nothing Then MSGTT("还未选择：查找区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        ' This check must come after the rng2 Nothing check because it reads rng2.Columns. For a
        ' table B2:D100, which has 3 columns, a return column of 4 is rejected.
        If n > rng2.Columns.Count Then MSGTT("返回列超出查找区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng3 Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        ' Only the top-left cells are compared.
        If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Or rng2.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        ' The table rng2 is not cut down to one cell, so its full address goes into the formula.
        rng1 = rng1.Cells(1, 1)
        rng3 = rng3.Cells(1, 1)

        ' The lookup value loses its "$" and moves with each copy; the table keeps them, with a
        ' '[Book]Sheet'! prefix when on another sheet. Unchecked 精确查找 gives an approximate match.
        Backup_Sheet.Backup_RngValue(rng3)
        ' If SheetPrefix adds nothing, value A2, table $F$2:$H$50, column 3 and the box checked
        ' give =VLOOKUP(A2,$F$2:$H$50,3,FALSE).
        rng3.Formula = "=VLOOKUP(" & SheetPrefix(rng1, rng3) & rng1.Address.Replace("$", "") & "," & SheetPrefix(rng2, rng3) & rng2.Address & "," & n & "," & If(CheckBox1.Checked, "FALSE", "TRUE") & ")"
        Backup_Sheet.Backup_DoOK("VLOOKUP查找")
        rng3.Select()

        ' The message shows the target without "$", for example C2 rather than $C$2.
        MSGTT("已录入公式到：" & rng3.Address.Replace("$", "") & "。 接下来请下拉公式即可！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
