' Writes an FgColorSum worksheet formula into a chosen cell, built from a comparison cell and a
' data range picked in three range boxes. Loading the form fills the first box from Excel's active
' cell. The OK button checks all three picks, writes the formula between two backup calls, then
' selects the new cell so the user can fill down.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_FgColorSum

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim r_bijiao As Excel.Range = Nothing
        Dim r_qiuhe As Excel.Range = Nothing
        Dim r_save As Excel.Range = Nothing
        Dim txt As String


        r_bijiao = Textbox_rng1.GetRange()
        r_qiuhe = Textbox_rng2.GetRange()
        r_save = Textbox_rng3.GetRange()

        If r_bijiao Is Nothing Then
            MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        If r_qiuhe Is Nothing Then
            MSGTT("还未选择：数据范围", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        If r_save Is Nothing Then
            MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' Only the top-left cells are compared, using full external addresses, so the same cell
        ' address on another sheet or workbook still passes.
        If r_bijiao.Cells(1, 1).Address(External:=True) = r_save.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If


        r_bijiao = r_bijiao.Cells(1, 1)
        r_save = r_save.Cells(1, 1)
        txt = ""
        ' Both sheet and workbook names must match; otherwise the range gets a quoted prefix such
        ' as '[Data.xlsx]Sheet1'!.
        If (r_qiuhe.Worksheet.Name = r_save.Worksheet.Name) And (r_qiuhe.Worksheet.Parent.name = r_save.Worksheet.Parent.name) Then
            '同一个工作表，不用做特殊处理
        Else
            txt = "'[" & r_qiuhe.Worksheet.Parent.name & "]" & r_qiuhe.Worksheet.Name & "'!"
        End If

        Backup_RngValue(r_save)
        ' Removing "$" keeps the comparison cell relative for fill-down while the data range stays
        ' absolute, e.g. =FgColorSum(B2,$C$2:$C$20).
        r_save.Formula = "=FgColorSum(" & SheetPrefix(r_bijiao, r_save) & r_bijiao.Address.Replace("$", "") & "," & txt & r_qiuhe.Address & ")"
        Backup_DoOK("按字体颜色求和")
        r_save.Select()
        MSGTT("已录入公式到：" & r_save.Address.Replace("$", "") & "。 接下来请下拉公式即可！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    '自动从Excel中获取选中的单元格
    Private Sub Form_Logic102_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Textbox_rng1.Init(xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub


End Class
End Namespace
