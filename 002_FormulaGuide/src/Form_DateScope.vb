Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_DateScope

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' rng1 is the whole range to count and is kept entire; only rng3 is later cut to one cell.
        Dim rng1 As Range = Textbox_rng1.GetRange()
        Dim rng3 As Range = Textbox_rng3.GetRange()
        Dim sSta As String = TextBox_Formula1.Text
        Dim sEnd As String = TextBox_Formula2.Text
        If rng1 Is Nothing Then MSGTT("请先选择一块区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng3 Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        ' At least one bound is required; either one alone gives a one-sided count.
        If sSta = "" And sEnd = "" Then MSGTT("日期范围：请至少输入一个内容", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        ' And binds tighter than Or, so each bound that was filled in is checked on its own with
        ' IsDate, and an empty bound passes.
        If sSta <> "" And Not IsDate(sSta) Or sEnd <> "" And Not IsDate(sEnd) Then MSGTT("日期格式不正确", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        ' Only the top-left cells of the two picks are compared.
        If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        rng3 = rng3.Cells(1, 1)

        ' The range keeps its absolute address; another sheet needs 'Sheet'!, another workbook
        ' '[Book]Sheet'!, as in Form_NumScope.
        Dim all As String = rng1.Address
        ' Same sheet of the same workbook: the empty branch leaves the address without a prefix.
        If rng3.Worksheet.Name = rng1.Worksheet.Name And rng3.Worksheet.Parent.name = rng1.Worksheet.Parent.name Then
        ElseIf rng3.Worksheet.Parent.name = rng1.Worksheet.Parent.name Then
            ' Same workbook, other sheet: only the quoted sheet name is added.
            all = "'" & rng1.Worksheet.Name & "'!" & all
        Else
            all = "'[" & rng1.Worksheet.Parent.name & "]" & rng1.Worksheet.Name & "'!" & all
        End If
        ' GetExp quotes the date text, giving e.g. ">="&DATEVALUE("2024-01-01"); an empty bound is left out.
        Dim f As String = ""
        ' Each bound adds one range and criteria pair to COUNTIFS, the range repeated for each
        ' pair.
        If sSta <> "" Then f = all & ","">=""&DATEVALUE(" & TextBox_Formula1.GetExp(False) & ")"
        ' The comma is added only when a start pair already exists, so an end bound alone starts
        ' the list.
        If sEnd <> "" Then f = If(f = "", "", f & ",") & all & ",""<=""&DATEVALUE(" & TextBox_Formula2.GetExp(False) & ")"

        Backup_Sheet.Backup_RngValue(rng3)
        ' COUNTIFS counts cells meeting every pair, so with both bounds the count covers dates
        ' between them inclusive.
        rng3.Formula = "=COUNTIFS(" & f & ")"
        Backup_Sheet.Backup_DoOK("日期范围统计")

        rng3.Select()
        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The source starts on the whole selection, since a range is counted.
        Textbox_rng1.Init(GLB.xlApp.Selection)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
