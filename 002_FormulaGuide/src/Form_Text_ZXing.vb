Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_Text_ZXing

    ''' <summary>
    ''' Closes the form without writing anything to the sheet.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checks run in order, so a missing source is reported before a missing target; each
    ''' failure shows a message and returns before the sheet is changed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim rng1 As Microsoft.Office.Interop.Excel.Range = Textbox_rng1.GetRange
        Dim rng2 As Microsoft.Office.Interop.Excel.Range = Textbox_rng3.GetRange

        If rng1 Is Nothing Then
            MSGTT("请先选择一块区域", vbOKOnly, "公式向导") : Exit Sub
        ElseIf rng2 Is Nothing Then
            MSGTT("请先选择一个存放公式的单元格", vbOKOnly, "公式向导") : Exit Sub
        ElseIf rng1.Cells(1, 1).Address(External:=True) = rng2.Cells(1, 1).Address(External:=True) Then
            MSGTT("存放公式的单元格不能是原单元格", vbOKOnly, "公式向导") : Exit Sub
        End If
        ' Only the top-left cells are used; for example, selecting A1:B3 with target D1 and QR
        ' Code yields QRCodeZXing(A1,D1,0,width,height), plus any SheetPrefix text.
        rng1 = rng1.Cells(1, 1)
        rng2 = rng2.Cells(1, 1)
        ' Runs before the formula assignment, so the target cell still holds its old content when
        ' it is backed up.
        Backup_Sheet.Backup_RngValue(rng2)
        ' Dollar signs are stripped so references stay relative if the formula is copied. The code
        ' type is passed as the combo index, so the item order in InitcmbCode fixes its meaning.
        rng2.Formula = "=" & "QRCodeZXing(" _
            & SheetPrefix(rng1, rng2) & rng1.Address.Replace("$", "") & "," & rng2.Address.Replace("$", "") & "," _
            & CStr(Me.cmbCode.SelectedIndex) & "," & CStr(Me.NumWidth.Value) & "," & CStr(Me.NumHeight.Value) & ")"
        ' The label comes from the combo text, for example 生成QR Code.
        Backup_Sheet.Backup_DoOK("生成" & Me.cmbCode.Text)
        rng2.Select()
        MSGTT("公式设置完成！", vbOKOnly, "公式向导")

    End Sub

    Private Sub Form_Logic102_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Prefills the source box with the active cell.
        Me.Textbox_rng1.Init(xlApp.ActiveCell)
        InitcmbCode()
    End Sub
    Sub InitcmbCode()
        ' Any error while styling or filling the list is skipped silently.
        On Error Resume Next

        Me.cmbCode.DropDownStyle = ComboBoxStyle.DropDownList
        ControlHelper.ComboBoxHelper.SetComboBoxUI(Me.cmbCode)
        Me.cmbCode.Items.Clear()

        Me.cmbCode.Items.Add("QR Code")
        Me.cmbCode.Items.Add("PDF417")
        Me.cmbCode.Items.Add("DataMatrix")
        Me.cmbCode.Items.Add("Aztec")
        Me.cmbCode.Items.Add("CODE_128")
        Me.cmbCode.Items.Add("CODE_39")
        Me.cmbCode.Items.Add("EAN_8")
        Me.cmbCode.Items.Add("EAN_13")

        ' In DropDownList style this selects the matching item, making index 0 the default.
        Me.cmbCode.Text = "QR Code"
    End Sub

    Private Sub Form_Logic102_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Button1.Focus()
    End Sub
End Class
End Namespace
