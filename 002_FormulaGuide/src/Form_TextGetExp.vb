' Lets the user choose a source cell and a destination cell, then writes a worksheet formula in
' the destination that calls TextGetExp on the source. Loading seeds the source box with the
' active cell. The OK handler checks both picks, backs up the destination around the write and
' then selects it.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports Microsoft.Vbe.Interop

Namespace FormulaGuide
Public Class Form_TextGetExp

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myR1 As Excel.Range = Textbox_rng1.GetRange()
        Dim myR3 As Excel.Range = Textbox_rng3.GetRange()
        If myR1 Is Nothing Then
            Comm.MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        If myR3 Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        ' External addresses include workbook and sheet, so the same address on another sheet is
        ' still accepted.
        If myR1.Cells(1, 1).Address(External:=True) = myR3.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        myR1 = myR1.Cells(1, 1)
        myR3 = myR3.Cells(1, 1)
        Backup_Sheet.Backup_RngValue(myR3)
        ' Stripping "$" makes the reference relative, so $B$2 is written as B2.
        myR3.Formula = "=TextGetExp(" & SheetPrefix(myR1, myR3) & myR1.Address.Replace("$", "") & ")"
        Backup_Sheet.Backup_DoOK("提取算式")
        myR3.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
