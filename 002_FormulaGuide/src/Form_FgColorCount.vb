' Builds an Excel worksheet formula `=FgColorCount(colorCell, dataRange)` and writes it into a
' chosen cell, using three range pickers on this form. Button1 checks the pickers, cuts the colour
' and target ranges to their first cells, adds sheet prefixes where needed, then writes the
' formula between the two backup calls.
Imports Microsoft.Office.Interop

Namespace FormulaGuide
Public Class Form_FgColorCount

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click



        ' Each picker's range is checked for Nothing below, and the routine stops at the first
        ' empty one.
        Dim rngFgColor As Excel.Range = Textbox_rng1.GetRange
        Dim rngData As Excel.Range = Textbox_rng2.GetRange
        Dim rngReceiveFormula As Excel.Range = Textbox_rng3.GetRange

        If rngFgColor Is Nothing Then
            Comm.MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        If rngData Is Nothing Then
            Comm.MSGTT("还未选择：数据范围", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        If rngReceiveFormula Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        ' External addresses include the workbook and sheet, so the same cell address on another
        ' sheet is not rejected.
        If rngFgColor.Cells(1, 1).Address(External:=True) = rngReceiveFormula.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        rngFgColor = rngFgColor.Cells(1, 1)
        rngReceiveFormula = rngReceiveFormula.Cells(1, 1)


        '拼接数据范围的工作簿
        Dim dataSheetPrefix As String = ""

        '如果和录入公式者是同一个工作表的，就不用带工作表了。
        If rngData.Worksheet.Name = rngReceiveFormula.Worksheet.Name _
        And rngData.Worksheet.Parent.name = rngReceiveFormula.Worksheet.Parent.name Then
        Else
            ' The prefix is quoted with the workbook in brackets, e.g. '[Book1.xlsx]Sheet2'!, and
            ' is added only when the sheet or workbook differs.
            dataSheetPrefix = "'[" & rngData.Worksheet.Parent.name & "]" & rngData.Worksheet.Name & "'!"
        End If

        '录入到单元格
        Backup_Sheet.Backup_RngValue(rngReceiveFormula)
        ' Dropping "$" makes the colour cell relative (e.g. B2), while the data range stays
        ' absolute, so filling the formula down shifts only the colour cell.
        rngReceiveFormula.Formula = "=FgColorCount(" & SheetPrefix(rngFgColor, rngReceiveFormula) & rngFgColor.Address.Replace("$", "") _
                                                        & "," & dataSheetPrefix & rngData.Address & ")"
        ' Backup_RngValue runs before the formula is written and Backup_DoOK after it, labelled
        ' with this action's name.
        Backup_Sheet.Backup_DoOK("按字体颜色求个数")


        rngReceiveFormula.Select()
        Comm.MSGTT("已录入公式到：" & rngReceiveFormula.Address.Replace("$", "") & "。 接下来请下拉公式即可！", MsgBoxStyle.OkOnly, "公式向导")

    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The colour picker starts with the active cell.
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)

    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Button1.Focus()

    End Sub
End Class
End Namespace
