Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
''' <summary>
''' Writes a formula that joins the text of a single row or column of cells with an optional typed
''' separator.
''' </summary>
Public Class Form_Sum_Com

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A source spanning several rows and several columns is refused, so the join always runs along
    ''' one line.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng1 As Range = Textbox_rng1.GetRange()
        Dim rng3 As Range = Textbox_rng3.GetRange()
        If rng1 Is Nothing Then MSGTT("请先选择一块区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        ' A single cell passes, since it is one row and one column.
        If rng1.Rows.Count > 1 And rng1.Columns.Count > 1 Then MSGTT("请选择单行或者单列", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        If rng3 Is Nothing Then MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        ' Only the top-left cells are compared.
        If rng1.Cells(1, 1).Address(External:=True) = rng3.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        rng3 = rng3.Cells(1, 1)

        ' The separator is always a text literal, with its quotes doubled; with no separator the
        ' cells are joined directly, e.g. A1&"-"&B1 or A1&B1.
        Dim sep As String = "&"
        ' Quotes typed in the separator are doubled; for example, a"b becomes "a""b" inside the
        ' formula.
        If TextBox1.Text <> "" Then sep = "&""" & TextBox1.Text.Replace("""", """""") & """&"
        Dim s As String = ""
        ' The cells are visited left to right for a row and top to bottom for a column.
        For Each c As Range In rng1.Cells
            ' The separator is added only after the first cell, so the formula never starts or
            ' ends with it.
            If s <> "" Then s = s & sep
            ' Each cell gets its own prefix and loses its "$" signs, so the joined references
            ' shift when the formula is copied.
            s = s & SheetPrefix(c, rng3) & c.Address.Replace("$", "")
        Next

        Backup_Sheet.Backup_RngValue(rng3)
        ' A one-cell source gives just =A1, a plain reference with no joining.
        rng3.Formula = "=" & s
        Backup_Sheet.Backup_DoOK("合并多个单元格的文本")

        rng3.Select()
        MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.Selection)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
