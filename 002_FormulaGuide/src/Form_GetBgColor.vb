' Writes a worksheet formula that calls BgColor on a chosen source cell into a chosen target cell.
' Load fills the source box from the active cell. The OK handler checks both boxes, keeps the
' top-left cell of each, and writes the formula between two backup calls.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_GetBgColor

    ''' <summary>
    ''' 退出窗体
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 点击确定
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Excel.Range = Me.Textbox_rng1.GetRange()
        Dim rng3 As Excel.Range = Me.Textbox_rng3.GetRange()
        If rng1 Is Nothing Then
            Comm.MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        If rng3 Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        ' The external address holds the book and sheet, so the same cell address on two different
        ' sheets is taken here.
        If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        ' Only the top-left cell of each selection is used, so a multi-cell target still gets one
        ' formula.
        rng1 = rng1.Cells(1, 1)
        rng3 = rng3.Cells(1, 1)

        Backup_Sheet.Backup_RngValue(rng3)

        ' Dollar signs are stripped to make the reference relative: a source at $B$3 becomes B3,
        ' placed after whatever SheetPrefix returns.
        rng3.Formula = "=BgColor(" & SheetPrefix(rng1, rng3) & rng1.Address.Replace("$", "") & ")"
        Backup_Sheet.Backup_DoOK("提取背景颜色")
        rng3.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        ' With OK focused, pressing Enter confirms at once.
        Me.Button1.Focus()
    End Sub


End Class
End Namespace
