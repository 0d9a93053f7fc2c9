' Builds a CutMid or CutMid2 worksheet formula that extracts text after a start marker and shows a
' live preview of the result. Loading the form seeds the source range from the active cell, fills
' the direction combo boxes and runs SampleCal. Every input change runs SampleCal again, which
' takes the first non-blank cell of the source range and routes to Sample_CalByCnt for the length
' mode or to Sample_CalByLastPos otherwise. Button2 turns the same inputs into formula arguments,
' backs up the target cell, writes the formula and commits the backup.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_TextCutMid
    Private Sub TextDelMid_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        '获取当前单元格
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)


        ' The item texts are compared literally elsewhere in this form, so "从右数", "向左" and the
        ' others must stay identical to the strings tested in Button2_Click and the preview
        ' routines.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("从左数")
        ComboBox1.Items.Add("从右数")
        ComboBox1.Text = "从左数"

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("从左数")
        ComboBox2.Items.Add("从右数")
        ComboBox2.Text = "从左数"

        ComboBox3.Items.Clear()
        ComboBox3.Items.Add("向右")
        ComboBox3.Items.Add("向左")
        ComboBox3.Text = "向右"

        ' Runs after the combo boxes are filled so the preview reads their default texts.
        SampleCal()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next

        Dim tR As Excel.Range
        tR = Textbox_rng1.GetRange()

        Dim cndNew As Excel.Range
        cndNew = Textbox_rng2.GetRange()

        If tR Is Nothing Then
            Comm.MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        If cndNew Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' Only the top-left cell of each range is compared, by address with book and sheet.
        If tR.Cells(1, 1).Address(External:=True) = cndNew.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If


        '参数原始值
        Dim strTxt1 As String = ""
        Dim intNum1 As Integer = 1

        '值转为参数
        strTxt1 = TextBox2.Text
        intNum1 = TextBox_Num2.GetNum()

        If strTxt1 = String.Empty Then
            Comm.MSGTT("起始：文本不可为空", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        ' Counting from the right is encoded as a negative occurrence number, e.g. the 2nd match
        ' from the right becomes -2 in the formula.
        If ComboBox1.Text = "从右数" Then intNum1 = 0 - intNum1


        ' Only the top-left cells are used from here on, so a multi-cell selection yields a single
        ' formula.
        tR = tR.Cells(1, 1)
        cndNew = cndNew.Cells(1, 1)

        Dim strFormula As String = ""

        '引用样式：Excel.XlReferenceStyle.xlA1
        Dim sTgt As String = SheetPrefix(tR, cndNew) & tR.Address(, , Excel.XlReferenceStyle.xlA1).Replace("$", "")

        ' sTgt is the source address with every $ removed, giving a relative reference, preceded
        ' by whatever SheetPrefix returns for the source and target cells.
        If rd6.Checked = True Then
            '参数原始值：结束
            Dim strTxt2 As String = ""
            Dim intNum2 As Integer = 1
            strTxt2 = TextBox6.Text
            intNum2 = TextBox_Num6.GetNum()
            If (ComboBox2.Text = "从右数") Then intNum2 = -(intNum2)
            If strTxt2 = String.Empty Then Comm.MSGTT("终止：文本不可为空", MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
            ' Quotes inside the marker texts are doubled to form valid formula string literals,
            ' e.g. a marker a"b is written as "a""b".
            strFormula = "CutMid(" & sTgt & "," & intNum1 & ",""" & strTxt1.Replace("""", """""") & """," & intNum2 & ",""" & strTxt2.Replace("""", """""") & """)"

        ElseIf rdLastPos.Checked Then
            ' The to-the-end mode passes only the source and start arguments.
            strFormula = "CutMid2(" & sTgt & "," & intNum1 & ",""" & strTxt1.Replace("""", """""") & """)"
        Else
            '参数原始值：长度
            Dim intNum4 As Integer = TextBox_Num4.GetNum()
            ' A leftward length is sent as a negative count, matching the bLeft branch of
            ' Sample_CalByCnt.
            If ComboBox3.Text = "向左" Then intNum4 = -(intNum4)
            strFormula = "CutMid2(" & sTgt & "," & intNum1 & ",""" & strTxt1.Replace("""", """""") & """," & intNum4 & ")"
        End If

        ' The old value is saved before the formula overwrites it; the error check below exits
        ' before Backup_DoOK, so a failed write is not committed.
        Backup_Sheet.Backup_RngValue(cndNew)
        cndNew.Formula = "=" & strFormula
        ' Err is not cleared in this handler, so an error raised by any earlier statement under On
        ' Error Resume Next is reported here as well.
        If Err.Number <> 0 Then Comm.MSGTT("发生错误：" & Err.Description, MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        Backup_Sheet.Backup_DoOK("截取中间（指定文本）")

        Comm.MSGTT("公式设置完成", MsgBoxStyle.OkOnly, "公式向导")

        cndNew.Select()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub SampleCal()
        On Error Resume Next
        ' Placeholders are set first so both boxes show something if reading the range fails
        ' partway.
        RichTextBox1.Text = "示例文本"
        RichTextBox2.Text = "示例文本"


        Dim cD As Excel.Range
        cD = Textbox_rng1.GetRange()

        Dim txt As String = ""

        Dim cCell As Excel.Range
        Dim strTmp As String
        ' Scans cells in order and keeps the first value whose trimmed text is non-empty, skipping
        ' empty and whitespace-only cells.
        For Each cCell In cD.Cells
            If cCell.Value Is Nothing Then
                Continue For
            End If

            strTmp = cCell.Value

            If strTmp.Trim() = "" Then
                Continue For
            End If


            txt = strTmp

            Exit For

        Next

        If txt = "" Then
            txt = "示例文本"
        End If


        RichTextBox1.Text = txt
        RichTextBox2.Text = txt

        ' rd4 selects the length preview; rd6, rdLastPos or no checked option all go to the
        ' end-point preview.
        If rd4.Checked = True Then
            Sample_CalByCnt(txt)
        Else
            Sample_CalByLastPos(txt)
        End If

    End Sub

    ''' <summary>
    ''' Previews a fixed number of characters taken immediately before or after the chosen
    ''' occurrence of the start text.
    ''' </summary>
    Private Sub Sample_CalByCnt(ByVal txt As String)
        On Error Resume Next
        '截取的字符数
        Dim intLen As Integer = 0


        Dim bLeft As Boolean = True
        If ComboBox3.Text = "向左" Then
            bLeft = True
        Else
            bLeft = False
        End If

        intLen = TextBox_Num4.GetNum()
        ' A zero or negative length leaves the preview showing the unmodified source text set by
        ' SampleCal.
        If intLen <= 0 Then Exit Sub

        '第一个文本
        Dim strTxt1 As String = ""
        '第一个次数
        Dim intCnt1 As Integer = 1
        Dim bReverse1 As Boolean = False
        '第一个位置类型
        Dim intPos1 As Integer = 0


        '必定是次数
        intPos1 = 1
        strTxt1 = TextBox2.Text
        intCnt1 = TextBox_Num2.GetNum()
        If (ComboBox1.Text = "从右数") Then bReverse1 = True Else bReverse1 = False


        '如果文本为空，跳出
        If strTxt1.Length = 0 Then Exit Sub

        Dim iPos1 As Integer
        Dim sRet As String

        sRet = txt
        If intPos1 = 0 Then
            '如果是起始位置
            If bLeft = True Then
                Dim sR1 As String = sRet.Substring(0, iPos1 - 1)
                '调取前面的字符截取字符
                If sR1.Length > intLen Then
                    sRet = sR1.Substring(sR1.Length - intLen, intLen)
                Else
                    sRet = sR1
                End If
            Else
                Dim sR2 As String = sRet.Substring(iPos1)
                '调取后面的字符截取字符
                If sR2.Length > intLen Then
                    sRet = sR2.Substring(0, intLen)
                Else
                    sRet = sR2
                End If
            End If
        Else
            '如果是搜索指定次数
            Dim idx1 As Integer = TextAdv.SearchMatch(sRet, strTxt1, intCnt1, bReverse1)
            ' A negative index from SearchMatch is treated as the start text not being found, and
            ' the preview is emptied.
            If idx1 >= 0 Then
                If (bLeft = True) Then
                    ' Leftward keeps the last intLen characters before the match, e.g. "abc-defgh"
                    ' with "-" at index 3 and length 2 gives "bc".
                    Dim sR1 As String = sRet.Substring(0, idx1)
                    '调取前面的字符截取字符
                    If sR1.Length > intLen Then
                        sRet = sR1.Substring(sR1.Length - intLen, intLen)
                    Else
                        sRet = sR1
                    End If
                Else
                    ' Rightward starts just past the marker, e.g. "abc-defgh" with "-" at 3 starts
                    ' at 4 and length 2 gives "de".
                    idx1 = idx1 + strTxt1.Length
                    Dim sR2 As String = sRet.Substring(idx1)
                    '调取后面的字符截取字符
                    If sR2.Length > intLen Then
                        sRet = sR2.Substring(0, intLen)
                    Else
                        sRet = sR2
                    End If
                End If
            Else
                sRet = ""
            End If
        End If


        RichTextBox2.Text = sRet
    End Sub

    ''' <summary>
    ''' Previews the text from the start marker up to either the end marker (rd6) or the end of the
    ''' text (rdLastPos); CheckBox1 decides whether the markers are kept in the result.
    ''' </summary>
    Private Sub Sample_CalByLastPos(ByVal txt As String)
        On Error Resume Next
        '第2条件是否要包含字符
        Dim bInc As Boolean = CheckBox1.Checked

        '第二个文本
        Dim strTxt2 As String = ""
        '第二个次数
        Dim intCnt2 As Integer = 1
        Dim bReverse2 As Boolean = False
        '第二个位置类型
        Dim intPos2 As Integer = 0

        ' intPos2 is 1 for an end marker and 2 for the end of text, and stays 0 when neither
        ' option is checked, which gives iIdx2 = -1 and an empty preview.
        If rd6.Checked = True Then
            intPos2 = 1
            strTxt2 = TextBox6.Text
            intCnt2 = TextBox_Num6.GetNum()
            If (ComboBox2.Text = "从右数") Then bReverse2 = True Else bReverse2 = False
            If strTxt2.Length = 0 Then Exit Sub

        ElseIf rdLastPos.Checked Then
            intPos2 = 2

        End If

        '第一个文本
        Dim strTxt1 As String = ""
        '第一个次数
        Dim intCnt1 As Integer = 1
        Dim bReverse1 As Boolean = False
        '第一个位置类型
        Dim intPos1 As Integer = 0


        '必定是次数
        intPos1 = 1
        strTxt1 = TextBox2.Text
        intCnt1 = TextBox_Num2.GetNum()
        If (ComboBox1.Text = "从右数") Then bReverse1 = True Else bReverse1 = False


        '如果文本为空，跳出
        If strTxt1.Length = 0 Then Exit Sub


        Dim iPos1, iPos2 As Integer
        Dim sRet As String
        Dim iIdx1, iIdx2 As Integer
        Dim sRange As String = txt
        iIdx1 = -1
        iIdx2 = -1
        If intPos1 = 0 Then
            iIdx1 = iPos1 - 1
        Else
            iIdx1 = TextAdv.SearchMatch(sRange, strTxt1, intCnt1, bReverse1)
            ' When markers are excluded the start index moves past the start text; a not-found
            ' result stays negative and empties the preview.
            If (iIdx1 >= 0) AndAlso bInc = False Then
                iIdx1 = iIdx1 + strTxt1.Length
            End If

        End If
        If intPos2 = 0 Then
            iIdx2 = iPos2 - 1
        ElseIf intPos2 = 1 Then
            ' The end marker is searched in the whole text, not after the start, so an end match
            ' before the start gives iIdx1 > iIdx2 and an empty result; iIdx2 becomes the
            ' inclusive last index of the slice.
            iIdx2 = TextAdv.SearchMatch(sRange, strTxt2, intCnt2, bReverse2)
            If (iIdx2 >= 0) AndAlso bInc = True Then
                iIdx2 = iIdx2 + strTxt2.Length - 1
            ElseIf (iIdx2 >= 0) AndAlso bInc = False Then
                iIdx2 = iIdx2 - 1
            End If
        ElseIf intPos2 = 2 Then
            iIdx2 = sRange.Length - 1
        End If

        sRet = ""
        ' Example "a[bc]d" with "[" at 1 and "]" at 4: excluding gives 2..3 and Substring(2, 2) =
        ' "bc"; including gives 1..4 = "[bc]". Adjacent markers make iIdx1 exceed iIdx2, so the
        ' result is empty.
        If (iIdx1 >= 0 And iIdx1 <= iIdx2) Then
            ' The test reduces to iIdx2 + 1 < length; when iIdx2 is the final index, as with
            ' rdLastPos, the else branch takes the rest of the text.
            If iIdx2 - iIdx1 + 1 + iIdx1 < sRange.Length Then
                sRet = sRange.Substring(iIdx1, iIdx2 - iIdx1 + 1)
            Else
                sRet = sRange.Substring(iIdx1)

            End If

        Else
            sRet = ""
        End If

        RichTextBox2.Text = sRet
    End Sub

    ''' <summary>
    ''' Each input change recomputes the preview from scratch; nothing is kept between calls.
    ''' </summary>
    Private Sub Rd_CheckedChanged(sender As Object, e As EventArgs) Handles rd6.CheckedChanged, rd4.CheckedChanged, rdLastPos.CheckedChanged
        On Error Resume Next
        '计算示例
        SampleCal()
    End Sub


    Private Sub TextBox_Num1_ValueChanged(sender As Object, e As EventArgs) Handles TextBox_Num2.ValueChanged, TextBox_Num4.ValueChanged, TextBox_Num6.ValueChanged
        On Error Resume Next
        '计算示例
        SampleCal()
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged

        SampleCal()
    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        SampleCal()

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

        SampleCal()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        SampleCal()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        SampleCal()

    End Sub

    ''' <summary>
    ''' A new source range changes which cell's text feeds the preview.
    ''' </summary>
    Private Sub Textbox_rng1_RangeChanged(sender As Object, e As EventArgs) Handles Textbox_rng1.RangeChanged
        SampleCal()
    End Sub

End Class
End Namespace
