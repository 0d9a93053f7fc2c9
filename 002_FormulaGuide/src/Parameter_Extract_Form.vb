Imports System.Text.RegularExpressions
Imports Excel = Microsoft.Office.Interop.Excel
Namespace FormulaGuide
Public Class Parameter_Extract_Form
    Dim setParlst As List(Of Parameter_info) = Nothing
    Dim rFormula As Excel.Range = Nothing
    ''' <summary>
    ''' Must run before the form loads, since Load reads setParlst and Button1 writes into rFormula.
    ''' </summary>
    Public Sub ShowParameter(ByVal r As Excel.Range, iFormula As InputFormula)

        On Error Resume Next
        Me.Formulatext.Text = iFormula.formula
        setParlst = New List(Of Parameter_info)
        setParlst = Clone(Of List(Of Parameter_info))(iFormula.ParameterList)
        rFormula = r
    End Sub
    Private Sub Parameter_Extract_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        FocusVaule()
    End Sub

    Sub FocusVaule()
        Dim n = 0
        For Each sui As Parameter_info In setParlst
            n += 1
            ' Panels exist only for 1 to 8; a ninth parameter finds Nothing, and the error ends
            ' the loop through Load's handler.
            Dim tp As Panel = Me.Controls("panel" & n)

            With tp
                .Visible = True
                .Controls("textbox" & n).Text = sui.Parameter
                .Controls("type" & n).Text = sui.Parameter_type
                Dim tp1 As TextBox_Formula = .Controls("TextBox_Formula" & n)
                tp1.myText = sui.default_value
                ' Type 1 is a cell reference, so only it uses the row and column check boxes.
                If sui.Parameter_type = 1 Then
                    tp1.myIsExp = True
                    Dim tprow As CheckBox = .Controls("RowCheck" & n)
                    Dim tpcol As CheckBox = .Controls("ColCheck" & n)
                    tprow.Checked = sui.RowAbsolute
                    tpcol.Checked = sui.ColAbsolute
                End If
            End With
        Next

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        Dim valsreturn As String = Me.Formulatext.Text
        Dim tp As Parameter_info
        Dim parameter1, value1 As String
        For Each tp In setParlst
            parameter1 = tp.Parameter
            value1 = tp.default_value
            If tp.Parameter_type = 1 Then
                ' Rebuilds the reference on the active sheet with the chosen absolute flags, e.g.
                ' "b2" with only the row absolute gives "B$2".
                value1 = (GLB.xlApp.ActiveSheet).range(value1).Address(tp.RowAbsolute, tp.ColAbsolute, Excel.XlReferenceStyle.xlA1)
            End If
            ' Replaces every occurrence in list order, so a name that appears inside a later name
            ' also alters that one.
            valsreturn = valsreturn.Replace(parameter1, value1)
        Next
        rFormula.Formula = valsreturn
        If Err.Number <> 0 Then Comm.MSGTT("发生错误：" & Err.Description, MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        Close()
    End Sub

    Private Sub TextBox_Formula_Validated(sender As Object, e As EventArgs) Handles TextBox_Formula2.Validated, TextBox_Formula1.Validated, TextBox_Formula7.Validated, TextBox_Formula6.Validated, TextBox_Formula5.Validated, TextBox_Formula4.Validated, TextBox_Formula3.Validated, TextBox_Formula8.Validated
        Dim num As String = sender.name
        ' The index comes from the digits of the control name, e.g. "TextBox_Formula3" gives 2.
        Dim num1 As Integer = Regex.Replace(num, "[^0-9]+", "") - 1
        Dim rstr1 = ""
        Select Case setParlst(num1).Parameter_type
            Case 1
                sender.myisexp = True
                rstr1 = sender.GetExp
                If rstr1 = String.Empty Then
                    sender.Focus()
                    MSGTT("替换内容未输入", MsgBoxStyle.OkOnly, "公式向导")
                    Exit Sub
                End If
                Dim s1, s2, s3, s As String
                s1 = "([A-Za-z]{1,3}[1-9][0-9]*|(:[A-Za-z]{1,3}[1-9][0-9]*))"
                s2 = "([A-Za-z]{1,3}:[A-Za-z]{1,3})"
                s3 = "([1-9][0-9]*:[1-9][0-9]*)"
                s = s1 & "|" & s2 & "|" & s3
                Dim rstr2 As String = pickText(rstr1, s)
                ' The value is accepted only when pickText returns it unchanged.
                If rstr2 <> rstr1 Then
                    MSGTT("默认值必须是单元格或者区域" & vbCrLf & "例如：A1，A1:B4，A:A(整列），2:2（整行）", MsgBoxStyle.OkOnly, "公式向导")
                    sender.Focus()
                    Exit Sub
                End If
            Case 2
                rstr1 = sender.mytext
                rstr1 = AddQuotes1(rstr1)

            Case 3
                rstr1 = sender.GetExp
                If rstr1 = String.Empty Then
                    sender.Focus()
                    MSGTT("替换内容未输入", MsgBoxStyle.OkOnly, "公式向导")
                    Exit Sub

                End If
                If Not IsNumeric(rstr1) Then
                    sender.Focus()
                    MSGTT("默认值必须是数字", MsgBoxStyle.OkOnly, "公式向导")
                    Exit Sub
                End If
        End Select
        ' Reached only when the value passed its check; a failed check keeps the previous value.
        setParlst(num1).default_value = rstr1
    End Sub

    Private Function AddQuotes1(ByVal isOnlyToText As String) As String
        On Error Resume Next
        Dim str As String = isOnlyToText
        ' Wraps only when neither end has a quote, e.g. abc becomes "abc".
        If str.StartsWith("""") = False And str.EndsWith("""") = False Then str = """" & str & """"
        Return str
    End Function

End Class
End Namespace
