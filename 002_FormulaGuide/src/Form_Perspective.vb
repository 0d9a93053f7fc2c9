' Builds a worksheet formula that sums, counts or averages the same cell block across several
' checked sheets of the active workbook. Loading fills the source box from the current selection,
' the sheet picker from the active workbook and the aggregate list. Button1 joins one reference
' per checked sheet into a single argument list and writes the formula into the target's top-left
' cell.
Imports System.Collections.Generic
Imports System.Data
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Vbe.Interop
Imports System.Data.OleDb
Imports System.Linq.Expressions

Namespace FormulaGuide
Public Class Form_Perspective
    Inherits MyForm
    Private Sub MulSheetSum_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Errors during setup are passed over, so a failed step leaves its control unfilled
        ' instead of stopping the load.
        On Error Resume Next
        Dim rng As Range = GLB.xlApp.Selection
        Textbox_rng1.Init(rng)
        SheetsSelectcur1.InitWb(GLB.xlApp.ActiveWorkbook)
        ComboBox1.Items.Clear()
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList

        ControlHelper.ComboBoxHelper.SetComboBoxUI(ComboBox1)

        ComboBox1.Items.Add("求和")
        ComboBox1.Items.Add("求个数(仅数字单元格)")
        ComboBox1.Items.Add("求平均数")


        ' The order of these items sets the indexes that Button1_Click maps to SUM, COUNT and
        ' AVERAGE.
        ComboBox1.SelectedIndex = 0

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        '判断是否勾选了Sheet
        Dim lst_sheet As List(Of Worksheet) = SheetsSelectcur1.GetSelectedWs()
        If (lst_sheet.Count <= 0) Then '没勾选任何工作表
            Call Comm.MSGTT("请至少勾选一个工作表", MsgBoxStyle.Information, "公式向导")
            Exit Sub
        End If

        Dim rng As Range = Textbox_rng1.GetRange
        Dim rngTo As Range = Textbox_rng3.GetRange

        If rng Is Nothing Then
            Call Comm.MSGTT("请先选择一块区域", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        If rngTo Is Nothing Then
            Call Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' Only the top-left cell of the target receives the formula.
        rngTo = rngTo.Cells(1, 1)

        ' Without the dollar signs, the same address text is looked up on every checked sheet, and
        ' the written references are relative.
        Dim s_Address As String = rng.Address().Replace("$", "") '去掉绝对
        Dim sSQs As String = ","
        ' Each pass replaces this token with a reference, a comma and a fresh token. The last
        ' token and its comma are cut after the loop, so sheets S1 and S2 with A1:B2 and a target
        ' on S1 give A1:B2,'S2'!A1:B2.
        Dim sGs As String = "#!2=$#"

        For Each wsT As Worksheet In lst_sheet
            Dim sName As String = wsT.Name
            Dim rngT As Range = wsT.Range(s_Address)
            If rngT Is Nothing Then
                Continue For
            End If

            Dim sPrefix As String = ""

            If rngTo.Worksheet.Name = sName Then
                '不加前缀
            Else
                ' Quotes keep sheet names with spaces valid; an apostrophe in a name is doubled.
                sPrefix = "'" & sName.Replace("'", "''") & "'!" '加表名
            End If

            ' Writing into a cell of the source range on its own sheet would make the formula refer
            ' to itself.
            If rngTo.Worksheet.Name = sName AndAlso GLB.xlApp.Intersect(rngT, rngTo) IsNot Nothing Then
                Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
                Exit Sub
            End If

            Dim sT As String = sPrefix & s_Address & sSQs & "#!2=$#"
            sGs = sGs.Replace("#!2=$#", sT)
        Next
        sGs = sGs.Replace(",#!2=$#", "")

        Select Case ComboBox1.SelectedIndex
            Case 0
                sGs = "SUM(" & sGs & ")"
            Case 1
                sGs = "COUNT(" & sGs & ")"
            Case 2
                sGs = "AVERAGE(" & sGs & ")"
        End Select


        ' Backup_RngValue receives the target before the formula overwrites it.
        Backup_Sheet.Backup_RngValue(rngTo)
        rngTo.Formula = "=" & sGs
        If Err.Number <> 0 Then Comm.MSGTT("发生错误：" & Err.Description, MsgBoxStyle.OkOnly, "公式向导") : Exit Sub

        Call Backup_Sheet.Backup_DoOK("透视单元格" & ComboBox1.Text)
        Call Comm.MSGTT("公式设置完成", MsgBoxStyle.OkOnly, "公式向导")
        rngTo.Select()

    End Sub
End Class
End Namespace
