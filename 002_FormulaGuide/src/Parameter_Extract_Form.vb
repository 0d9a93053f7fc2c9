' Dialog that fills in the parameters of a formula template and writes the finished formula into a
' worksheet range. ShowParameter must run before the form loads, because it sets the template
' text, the parameter list and the target range. The Load handler shows each parameter in a
' numbered panel, and the Validated handler checks each edited value and stores it back into the
' list. The OK button then puts the stored values into the template. Parameter type 1 is a cell or
' range reference, type 2 is quoted text and type 3 is a number.
Imports System.Text.RegularExpressions
Imports Excel = Microsoft.Office.Interop.Excel
Namespace FormulaGuide
Public Class Parameter_Extract_Form
    ''' <summary>
    ''' Parameter list shared by loading, validation and formula building; the nth entry belongs to
    ''' the nth numbered panel and controls.
    ''' </summary>
    Dim setParlst As List(Of Parameter_info) = Nothing
    Dim rFormula As Excel.Range = Nothing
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

    ''' <summary>
    ''' Matches the nth parameter to the controls whose names end in n, such as panel2 and
    ''' TextBox_Formula2, and makes that panel visible.
    ''' </summary>
    Sub FocusVaule()
        Dim n = 0
        For Each sui As Parameter_info In setParlst
            n += 1
            Dim paramPanel As Panel = Me.Controls("panel" & n)

            With paramPanel
                .Visible = True
                .Controls("textbox" & n).Text = sui.Parameter
                .Controls("type" & n).Text = sui.Parameter_type
                Dim defaultBox As TextBox_Formula = .Controls("TextBox_Formula" & n)
                defaultBox.myText = sui.default_value
                ' Only reference parameters get expression mode and their absolute row and column
                ' checkboxes.
                If sui.Parameter_type = 1 Then
                    defaultBox.myIsExp = True
                    Dim rowCheck As CheckBox = .Controls("RowCheck" & n)
                    Dim colCheck As CheckBox = .Controls("ColCheck" & n)
                    rowCheck.Checked = sui.RowAbsolute
                    colCheck.Checked = sui.ColAbsolute
                End If
            End With
        Next

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        Close()
    End Sub

    ''' <summary>
    ''' Replaces every occurrence of each parameter name in the template, in list order.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        Dim valsreturn As String = Me.Formulatext.Text
        Dim param As Parameter_info
        Dim paramName, paramValue As String
        For Each param In setParlst
            paramName = param.Parameter
            paramValue = param.default_value
            If param.Parameter_type = 1 Then
                ' Turns the stored reference into an A1 address on the active sheet with $ signs
                ' from the flags: "b2" with RowAbsolute True and ColAbsolute False becomes "B$2".
                paramValue = (GLB.xlApp.ActiveSheet).range(paramValue).Address(param.RowAbsolute, param.ColAbsolute, Excel.XlReferenceStyle.xlA1)
            End If
            valsreturn = valsreturn.Replace(paramName, paramValue)
        Next
        rFormula.Formula = valsreturn
        ' Because of On Error Resume Next, an error in the loop or the assignment shows up only
        ' here, and the form stays open.
        If Err.Number <> 0 Then Comm.MSGTT("发生错误：" & Err.Description, MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        Close()
    End Sub

    Private Sub TextBox_Formula_Validated(sender As Object, e As EventArgs) Handles TextBox_Formula2.Validated, TextBox_Formula1.Validated, TextBox_Formula7.Validated, TextBox_Formula6.Validated, TextBox_Formula5.Validated, TextBox_Formula4.Validated, TextBox_Formula3.Validated, TextBox_Formula8.Validated
        Dim ctlName As String = sender.name
        ' Keeps only the digits of the sender's name: "TextBox_Formula3" gives 3, so index 2.
        Dim index As Integer = Regex.Replace(ctlName, "[^0-9]+", "") - 1
        Dim value = ""
        Select Case setParlst(index).Parameter_type
            Case 1
                sender.myisexp = True
                value = sender.GetExp
                If value = String.Empty Then
                    sender.Focus()
                    MSGTT("替换内容未输入", MsgBoxStyle.OkOnly, "公式向导")
                    Exit Sub
                End If
                Dim cellPattern, columnsPattern, rowsPattern, pattern As String
                cellPattern = "([A-Za-z]{1,3}[1-9][0-9]*|(:[A-Za-z]{1,3}[1-9][0-9]*))"
                columnsPattern = "([A-Za-z]{1,3}:[A-Za-z]{1,3})"
                rowsPattern = "([1-9][0-9]*:[1-9][0-9]*)"
                pattern = cellPattern & "|" & columnsPattern & "|" & rowsPattern
                ' The input is accepted only when the picked text equals the whole input, such as
                ' "A1:B4", "A:A" or "2:2".
                Dim picked As String = pickText(value, pattern)
                If picked <> value Then
                    MSGTT("默认值必须是单元格或者区域" & vbCrLf & "例如：A1，A1:B4，A:A(整列），2:2（整行）", MsgBoxStyle.OkOnly, "公式向导")
                    sender.Focus()
                    Exit Sub
                End If
            Case 2
                value = sender.mytext
                value = AddQuotes1(value)

            Case 3
                value = sender.GetExp
                If value = String.Empty Then
                    sender.Focus()
                    MSGTT("替换内容未输入", MsgBoxStyle.OkOnly, "公式向导")
                    Exit Sub

                End If
                If Not IsNumeric(value) Then
                    sender.Focus()
                    MSGTT("默认值必须是数字", MsgBoxStyle.OkOnly, "公式向导")
                    Exit Sub
                End If
        End Select
        ' Reached only when all checks pass; rejected input returns focus to the box and leaves
        ' the stored value unchanged.
        setParlst(index).default_value = value
    End Sub

    Private Function AddQuotes1(ByVal text As String) As String
        On Error Resume Next
        Dim str As String = text
        ' Wraps the text only when neither end has a quote: abc becomes "abc", while "abc is left
        ' as it is.
        If str.StartsWith("""") = False And str.EndsWith("""") = False Then str = """" & str & """"
        Return str
    End Function

End Class
End Namespace
