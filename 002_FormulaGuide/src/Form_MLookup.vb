' Windows form that builds an MLookup worksheet formula from three picked ranges and two numbers,
' then writes it into the result cell. Button1 checks its inputs in order and stops with a message
' at the first bad one; Button2 closes the form.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_MLookup


    Private Sub Form_Find1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Errors do not stop the handler, so Err.Number is checked after the formula is written.
        On Error Resume Next

        Dim 条件, 条件案例, 结果存放 As Excel.Range
        条件 = Textbox_rng1.GetRange()
        If 条件 Is Nothing Then
            MSGTT("还未选择：条件", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        条件案例 = Textbox_rng2.GetRange()
        If 条件案例 Is Nothing Then
            MSGTT("还未选择：条件的范围", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        If False = IsNumeric(TextBox1.Text) Or False = IsNumeric(TextBox2.Text) Then
            MSGTT("3、4项只能输入数字", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        结果存放 = Textbox_rng3.GetRange()
        If 结果存放 Is Nothing Then
            MSGTT("还未选择：结果存放位置", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        结果存放 = 结果存放.Cells(1, 1) '防止多个单元格操作

        Dim S, 目标表名 As String
        S = "" : 目标表名 = ""

        ' The search range gets a '[book]sheet'! prefix only when its sheet or workbook name
        ' differs from the result cell's.
        If 结果存放.Worksheet.Name = 条件案例.Worksheet.Name And 结果存放.Worksheet.Parent.name = 条件案例.Worksheet.Parent.name Then
        Else
            目标表名 = "'" & "[" & 条件案例.Worksheet.Parent.name & "]" & 条件案例.Worksheet.Name & "'!" '在不同表中的处理
        End If

        ' The condition address loses its $ signs so it shifts when the formula is dragged down,
        ' while the search range stays absolute; with no prefixes, A2, $D$1:$F$10, 2 and 0 give
        ' =MLookup(A2,$D$1:$F$10,2,0).
        S = "=MLookup(" & SheetPrefix(条件, 结果存放) & 条件.Address.Replace("$", "") & "," & 目标表名 & 条件案例.Address & "," & CStr(CDec(TextBox1.Text)) & "," & CStr(CDec(TextBox2.Text)) & ")"
        ' The backup is taken before the write, and Backup_DoOK runs only if the write raised no
        ' error.
        Backup_Sheet.Backup_RngValue(结果存放)
        结果存放.Formula = S
        If Err.Number <> 0 Then MSGTT("发生错误：" & Err.Description, MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        Backup_Sheet.Backup_DoOK("Mlookup高级查找")
        结果存放.Select()


        MSGTT("已录入公式到：" & 结果存放.Address.Replace("$", "") & "。 接下来请下拉公式即可！", MsgBoxStyle.OkOnly, "公式向导")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()
    End Sub

End Class
End Namespace
