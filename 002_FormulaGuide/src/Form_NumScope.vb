' Builds an Excel formula that sums, counts or averages the numbers in a chosen range that lie
' between an optional lower bound and an optional upper bound. It then writes that formula into a
' target cell. The click handler reads and checks the range, the target and the bounds, then
' passes them to Do_Formula. Do_Formula qualifies the range address, chains the criteria and wraps
' them in the function for the chosen option.
Imports Microsoft.office.Interop

Namespace FormulaGuide
Public Class Form_NumScope
  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    Call Me.Close()
  End Sub
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    On Error Resume Next
    Dim DL_all As Excel.Range = Textbox_rng1.GetRange
    Dim DL_Sta, DL_End As String
    Dim tar As Excel.Range = Textbox_rng2.GetRange
    If DL_all Is Nothing Then Call MSGTT("请选择条件区域", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
    If tar Is Nothing Then Call MSGTT("请选择用来存放结果的单元格", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
    DL_Sta = TextBox_Formula1.GetExp(False)
    DL_End = TextBox_Formula2.GetExp(False)
    ' An empty bound passes this check and leaves that side open, while a non-empty bound must be
    ' numeric.
    If Not TextBox_Formula.isNumberExp(DL_Sta) And DL_Sta <> "" Or Not TextBox_Formula.isNumberExp(DL_End) And DL_End <> "" Then Call MSGTT("条件范围：必须是数字", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
    If DL_Sta = "" And DL_End = "" Then Call MSGTT("条件范围：请至少输入一个内容", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
    ' Only the top-left cell of the chosen target receives the formula.
    tar = tar.Cells(1, 1)
    Call Me.Do_Formula(DL_all, DL_Sta, DL_End, tar)
  End Sub
  Sub Do_Formula(ByVal dlall As Excel.Range, ByVal dlsta As String, ByVal dlend As String, ByVal tar As Excel.Range)
    On Error Resume Next
    Dim all As String = dlall.Address(, , Excel.XlReferenceStyle.xlA1)
    ' Each bound replaces this marker with its clause plus a fresh marker, so the clauses chain
    ' together; the leftover marker is stripped afterwards.
    Dim final As String = "#!2=$#"
    Dim strSBook As String = ""
    ' The prefix is empty on the same sheet, holds the quoted sheet name within the same workbook,
    ' and adds the bracketed workbook name otherwise.
    If tar.Worksheet.Name = dlall.Worksheet.Name And tar.Worksheet.Parent.name = dlall.Worksheet.Parent.Name Then
      strSBook = ""
    ElseIf tar.Worksheet.Parent.name = dlall.Worksheet.Parent.Name Then
      strSBook = "'" & dlall.Worksheet.Name & "'!"
    Else
      strSBook = "'[" & dlall.Worksheet.Parent.name & "]" & dlall.Worksheet.Name & "'!"
    End If
    all = strSBook & all
    dlsta = dlsta.Replace("$", "")
    dlend = dlend.Replace("$", "")
    If RadioButton1.Checked Then
      ' For example, bounds 5 and 10 on $A$1:$A$10 end up as
      ' SUMPRODUCT(($A$1:$A$10>=5)*($A$1:$A$10<=10)*($A$1:$A$10)).
      If dlsta <> "" Then Dim NumSta As String = "(" & all & ">=" & dlsta & ")*#!2=$#" : final = final.Replace("#!2=$#", NumSta)
      If dlend <> "" Then Dim NumEnd As String = "(" & all & "<=" & dlend & ")*#!2=$#" : final = final.Replace("#!2=$#", NumEnd)
      final = final.Replace("*#!2=$#", "")
    Else
      Dim Sep As String = ","
      ' Each bound becomes a range and criterion pair such as $A$1:$A$10,">="&5 for COUNTIFS or
      ' AVERAGEIFS.
      If dlsta <> "" Then Dim Canshu As String = all & Sep & """>=""&" & dlsta & ",#!2=$#" : final = final.Replace("#!2=$#", Canshu)
      If dlend <> "" Then Dim Canshu As String = all & Sep & """<=""&" & dlend & ",#!2=$#" : final = final.Replace("#!2=$#", Canshu)
      final = final.Replace(",#!2=$#", "")
    End If
    If RadioButton1.Checked Then
      final = "SUMPRODUCT(" & final & "*(" & all & "))"
    ElseIf RadioButton2.Checked Then
      final = "COUNTIFS(" & final & ")"
    ElseIf RadioButton3.Checked Then
      final = "AVERAGEIFS(" & all & "," & final & ")"
    End If
    ' The backup is taken before the write, and completion is recorded only when no error is
    ' pending.
    Call Backup_Sheet.Backup_RngValue(tar)
    tar.Formula = "=" & final
    If Err.Number <> 0 Then Call MSGTT("发生错误：" & Err.Description, MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
    Call Backup_Sheet.Backup_DoOK("数字范围统计")
    Call MSGTT("公式设置完成", MsgBoxStyle.OkOnly, "公式向导")
    Call tar.Select()
  End Sub
  Private Sub Form_NumScope_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Call Me.Textbox_rng1.Init(xlapp.Selection)
  End Sub
End Class
End Namespace
