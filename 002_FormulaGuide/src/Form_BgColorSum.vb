' Writes a BgColorSum worksheet formula into a chosen cell, built from three range pickers: a
' reference cell, a data range and a result cell. After the checks pass, it backs up the result
' cell, writes the formula, records the backup, then selects the cell for filling down.
Namespace FormulaGuide
Public Class Form_BgColorSum
    '构造函数
    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '有效性检查
        Dim rngTable As Microsoft.Office.Interop.Excel.Range = Textbox_rng1.GetRange()
        Dim rngValue As Microsoft.Office.Interop.Excel.Range = Textbox_rng2.GetRange()
        Dim rngResult As Microsoft.Office.Interop.Excel.Range = Textbox_rng3.GetRange() '这个是放公式结果的单元格
        If rngTable Is Nothing Then
            MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        ElseIf rngValue Is Nothing Then
            MSGTT("还未选择：数据范围", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        ElseIf rngResult Is Nothing Then
            MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        ElseIf (rngTable.Cells(1, 1).Address(External:=True) = rngResult.Cells(1, 1).Address(External:=True)) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        '单元是 1 ， 不是数组
        rngTable = rngTable.Cells(1, 1)
        rngResult = rngResult.Cells(1, 1)

        '写入公式
        Dim sRngValue As String = ""

        ' The prefix is added when either the sheet or the workbook differs from the result
        ' cell's.
        If (rngValue.Worksheet.Name = rngResult.Worksheet.Name) And (rngValue.Worksheet.Parent.name = rngResult.Worksheet.Parent.name) Then
        Else
            sRngValue = "'[" & rngValue.Worksheet.Parent.name & "]" & rngValue.Worksheet.Name & "'!"
        End If
        Call Backup_RngValue(rngResult)
        ' The reference cell loses its dollar signs so it shifts when filled down, while the data
        ' range stays absolute, e.g. BgColorSum(A2,$C$2:$C$20).
        rngResult.Formula = "=" & "BgColorSum(" & SheetPrefix(rngTable, rngResult) & rngTable.Address.Replace("$", "") & "," & sRngValue & rngValue.Address & ")"
        '执行备份操作
        Call Backup_DoOK("按背景色求和")
        rngResult.Select()

        MSGTT("已录入公式到：" & rngResult.Address.Replace("$", "") & "。 接下来请下拉公式即可！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(sender As Object, e As EventArgs) Handles Me.Load
        Textbox_rng1.Init(xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
