' A dialog that writes a ZhCode worksheet formula into one chosen cell, referring to another
' chosen cell. On load, the source box is filled with the active cell. The OK button checks both
' picks, backs up the target, writes the formula and records the step.
Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_ZhCode

    '=============================================【1,2】'=============================================
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' 按下退出按钮，关闭窗体
        Me.Close()
    End Sub


    '=============================================【3】=============================================
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim xlRngS As Microsoft.Office.Interop.Excel.Range = Textbox_rng1.GetRange()
        Dim xlRngF As Microsoft.Office.Interop.Excel.Range = Textbox_rng3.GetRange()

        If xlRngS Is Nothing Then
            Comm.MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        If xlRngF Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        ' The comparison uses external addresses, which include the workbook and sheet, so the
        ' same address on another sheet is accepted.
        If (xlRngS.Cells(1, 1).Address(External:=True) = xlRngF.Cells(1, 1).Address(External:=True)) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If


        ' Multi-cell selections shrink to their top-left cell, the same cell compared above.
        xlRngS = xlRngS.Cells(1, 1)
        xlRngF = xlRngF.Cells(1, 1)
        ' The backup is taken before the formula overwrites the target, and Backup_DoOK closes the
        ' step only after the write.
        Backup_Sheet.Backup_RngValue(xlRngF)                                              'α【备份】

        ' Stripping the dollar signs makes the reference relative, so $B$3 becomes B3 and shifts
        ' when the formula is copied.
        xlRngF.Formula = "=ZhCode(" + SheetPrefix(xlRngS, xlRngF) + xlRngS.Address.Replace("$", "") + ")"
        Backup_Sheet.Backup_DoOK("获取汉字区位码")                                        'α【备份】

        xlRngF.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub


    '=============================================【初始化】'=============================================
    Private Sub Form_Logic102_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(xlApp.ActiveCell())
    End Sub

    Private Sub Form_Logic102_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
