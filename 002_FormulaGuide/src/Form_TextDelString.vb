' Builds Excel formulas that delete part of a cell's text, on three tabs: a count of characters
' from the left, a count from the right, or a middle span. Each apply handler reads the source and
' target range boxes, checks them, writes one formula into the first target cell that refers to
' the first source cell, and surrounds the write with Backup_Sheet calls. The middle tab also
' shows a preview. Its radio buttons, number boxes, text boxes, CheckBox1 and the first two combo
' boxes all call SampleCal. SampleCal takes sample text from the source range and computes the
' result locally in RichTextBox2, without writing to the sheet.
Imports Microsoft.Office.Interop

Namespace FormulaGuide
Public Class Form_TextDelString
    ''' <summary>
    ''' Selects a tab by zero-based index. With errors resumed, an index outside the tab collection
    ''' skips the assignment and leaves the current tab selected.
    ''' </summary>
    Public Sub ShowTab(ByVal index As Integer)
        On Error Resume Next
        Me.TabControl1.SelectedTab = Me.TabControl1.TabPages(index)
    End Sub
#Region "删除左边"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Applies the "delete left" tab by writing a RIGHT formula that keeps everything after the
    ''' first N characters.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim SrcRng As Excel.Range = Textbox_rng1.GetRange()
        Dim SrcAddr As String
        Dim TarRng As Excel.Range
        Dim TarFormula As String
        Dim PreStr As String
        If SrcRng Is Nothing Then
            Comm.MSGTT("请先选择一个要进行文本删除的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        PreStr = TextBox_Formula1.GetExp(False)
        ' PreStr is pasted unchanged into the formula text, so it must pass the numeric check
        ' first.
        If TextBox_Formula.isNumberExp(PreStr) = False Then
            Comm.MSGTT("删除个数，只能填写数字", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        TarRng = Textbox_rng3.GetRange()
        If TarRng Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        ' Comparing external addresses includes the workbook and sheet, so the same cell address
        ' on another sheet is accepted as a target.
        If SrcRng.Cells(1, 1).Address(External:=True) = TarRng.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If

        SrcRng = SrcRng.Cells(1, 1)
        ' Removing the "$" signs makes the reference relative, so the formula adjusts if it is
        ' copied to other cells. SheetPrefix is placed in front of the address.
        SrcAddr = SheetPrefix(SrcRng, TarRng) & SrcRng.Address.Replace("$", "")

        TarRng = TarRng.Cells(1, 1)

        ' For source A1 and a count of 3, this gives =RIGHT(A1, LEN(A1)-3), so "abcdef" becomes
        ' "def".
        TarFormula = "=RIGHT(" + SrcAddr + ", LEN(" + SrcAddr + ")-" + PreStr + ")"

        ' The target is passed to Backup_RngValue before its formula is overwritten, and
        ' Backup_DoOK runs after the write with the tab's label.
        Backup_Sheet.Backup_RngValue(TarRng)
        TarRng.Formula = TarFormula
        Backup_Sheet.Backup_DoOK("删除左边")

        TarRng.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")

    End Sub

    ''' <summary>
    ''' Only the source range boxes are filled from the active cell, and the target boxes are left
    ''' for the user. The combo boxes are filled before SampleCal because the preview reads their
    ''' text.
    ''' </summary>
    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
        Textbox_rng2.Init(GLB.xlApp.ActiveCell)
        Textbox_rng5.Init(GLB.xlApp.ActiveCell)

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

        SampleCal()
    End Sub
#End Region
    Private Sub Form_Logic102_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Button1.Focus()
    End Sub
#Region "删除右边"
    ''' <summary>
    ''' Applies the "delete right" tab as the mirror of Button1. It uses the same checks but builds
    ''' a LEFT formula: for source A1 and a count of 2, =LEFT(A1, LEN(A1)-2) turns "abcdef" into
    ''' "abcd".
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim SrcRng As Excel.Range = Textbox_rng5.GetRange()
        Dim SrcAddr As String
        Dim TarRng As Excel.Range
        Dim TarFormula As String
        Dim PreStr As String
        If SrcRng Is Nothing Then
            Comm.MSGTT("请先选择一个要进行文本删除的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        PreStr = TextBox_Formula3.GetExp(False)
        If TextBox_Formula.isNumberExp(PreStr) = False Then
            Comm.MSGTT("删除个数，只能填写数字", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        TarRng = Textbox_rng6.GetRange()
        If TarRng Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        If SrcRng.Cells(1, 1).Address(External:=True) = TarRng.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If

        SrcRng = SrcRng.Cells(1, 1)
        SrcAddr = SheetPrefix(SrcRng, TarRng) & SrcRng.Address.Replace("$", "")

        TarRng = TarRng.Cells(1, 1)

        TarFormula = "=LEFT(" + SrcAddr + ", LEN(" + SrcAddr + ")-" + PreStr + ")"

        Backup_Sheet.Backup_RngValue(TarRng)
        TarRng.Formula = TarFormula
        Backup_Sheet.Backup_DoOK("删除右边")

        TarRng.Select()
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
#End Region
#Region "删除中间"
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Applies the middle tab by writing a call to the worksheet function DelMid or DelMidLength.
    ''' The start, end and length choices become signed numbers and quoted strings in that call.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' With errors resumed, a failing Excel call is skipped and the next statement still runs;
        ' a failed write is reported in place of the completion message.
        On Error Resume Next

        Dim SrcRng As Excel.Range = Textbox_rng2.GetRange()
        Dim SrcAddr As String
        Dim TarRng As Excel.Range
        Dim TarFormula As String

        If SrcRng Is Nothing Then
            Comm.MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        TarRng = Textbox_rng4.GetRange()
        If TarRng Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If

        If SrcRng.Cells(1, 1).Address(External:=True) = TarRng.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If

        ' The start is either a plain position (rd1), or the Nth match of TextBox2 with its count
        ' made negative when counting from the right. In position mode PreStr stays empty.
        Dim PreStr As String = ""
        Dim num As Integer = 0
        If Me.rd1.Checked Then
            num = Me.TextBox_Num1.GetNum()
        Else
            num = Me.TextBox_Num2.GetNum()
            If ComboBox1.Text = "从右数" Then
                num = -num
            End If
            PreStr = Me.TextBox2.Text
            If PreStr = String.Empty Then
                Comm.MSGTT("起始：文本不可为空", MsgBoxStyle.OkOnly, "公式向导")
                Return
            End If
        End If
        ' The end is taken only when rd5 or rd6 is checked. Otherwise num2 and sufStr stay at 0
        ' and "", and the length form below is used.
        Dim sufStr As String = ""
        Dim num2 As Integer = 0
        If Me.rd5.Checked Then
            num2 = Me.TextBox_Num5.GetNum()
        End If
        If Me.rd6.Checked Then
            num2 = Me.TextBox_Num6.GetNum()
            If ComboBox2.Text = "从右数" Then
                num2 = -num2
            End If
            sufStr = Me.TextBox6.Text
            If sufStr = String.Empty Then
                Comm.MSGTT("终止：文本不可为空", MsgBoxStyle.OkOnly, "公式向导")
                Return
            End If
        End If
        ' The length is negated for the leftward direction. rdLastPos forces it to 0, and with
        ' neither option checked it keeps the Integer default of 0.
        Dim num3 As Integer
        If Me.rd4.Checked Then
            num3 = Me.TextBox_Num4.GetNum()
            If ComboBox3.Text = "向左" Then
                num3 = -num3
            End If
        End If
        If Me.rdLastPos.Checked Then
            num3 = 0
        End If


        SrcRng = SrcRng.Cells(1, 1)
        TarRng = TarRng.Cells(1, 1)
        TarFormula = ""

        SrcAddr = SheetPrefix(SrcRng, TarRng) & SrcRng.Address.Replace("$", "")

        ' Either end option selects the five-argument DelMid. Otherwise the four-argument
        ' DelMidLength receives the length or the 0 for last position.
        If Me.rd5.Checked Or Me.rd6.Checked Then
            ' Double quotes inside the user texts are doubled so they stay valid Excel string
            ' literals: a"b is written as "a""b".
            TarFormula = "DelMid(" + SrcAddr + "," + CStr(num) + ",""" + PreStr.Replace("""", """""") + """," + CStr(num2) + ",""" + sufStr.Replace("""", """""") + """)"
        Else
            TarFormula = "DelMidLength(" + SrcAddr + "," + CStr(num) + ",""" + PreStr.Replace("""", """""") + """," + CStr(num3) + ")"
        End If
        'DelMid(A1,-1,",",0,",")
        'DelMidLength(A1,-1,",",1)

        Backup_Sheet.Backup_RngValue(TarRng)
        TarRng.Formula = "=" + TarFormula
        If Err.Number <> 0 Then Comm.MSGTT("发生错误：" & Err.Description, MsgBoxStyle.OkOnly, "公式向导") : Exit Sub
        Backup_Sheet.Backup_DoOK("删除中间")
        Comm.MSGTT("公式设置完成", MsgBoxStyle.OkOnly, "公式向导")
        TarRng.Select()

    End Sub
    ''' <summary>
    ''' Recomputes the preview for the middle tab. RichTextBox1 shows the sample text unchanged, and
    ''' RichTextBox2 shows the result.
    ''' </summary>
    Private Sub SampleCal()
        On Error Resume Next
        Me.RichTextBox1.Text = "示例文本"
        Me.RichTextBox2.Text = "示例文本"

        Dim SrcRng As Excel.Range = Textbox_rng2.GetRange()
        Dim f As String = ""
        ' Only the first cell whose value is non-blank after trimming is used. If there is none,
        ' the sample stays as the placeholder text.
        For Each cell As Excel.Range In SrcRng.Cells
            If (cell.Value() Is Nothing) Then Continue For
            Dim val As String = CStr(cell.Value())
            If (val.Trim() = "") Then Continue For
            f = val '只取第一个单元格作为示意即可
            Exit For
        Next
        If (f = "") Then f = "示例文本"
        Me.RichTextBox1.Text = f
        Me.RichTextBox2.Text = f

        ' The preview mode follows the length option rd4. Every other choice, including the end
        ' options, uses the span preview.
        If Me.rd4.Checked Then
            Sample_CalByCnt(f)
        Else
            Sample_CalByLastPos(f)
        End If
    End Sub
    ''' <summary>
    ''' Previews deleting a count of characters next to a start point. If any input is invalid it
    ''' returns early, and RichTextBox2 keeps the unmodified sample that SampleCal set.
    ''' </summary>
    Private Sub Sample_CalByCnt(ByVal txt As String)
        On Error Resume Next
        Dim num As Integer = 0
        Dim posFromL As Boolean = True
        ' When ComboBox3 shows the leftward choice, posFromL is True and the characters before the
        ' start point are removed; otherwise the characters after it are removed.
        If Me.ComboBox3.Text = "向左" Then
            posFromL = True
        Else
            posFromL = False
        End If

        num = Me.TextBox_Num4.GetNum()
        If num <= 0 Then Return

        Dim preStr As String = ""
        Dim pre_num As Integer = 1
        Dim p_fromLast As Boolean = False
        Dim tp As Integer = 0

        If Me.rd1.Checked Then
            tp = 0
            pre_num = Me.TextBox_Num1.GetNum()
        ElseIf Me.rd2.Checked Then
            tp = 1
            preStr = Me.TextBox2.Text
            pre_num = Me.TextBox_Num2.GetNum()
            If Me.ComboBox1.Text = "从右数" Then
                p_fromLast = True
            Else
                p_fromLast = False
            End If
            If preStr.Length = 0 Then Return
        End If

        Dim retStr As String = txt
        If tp = 0 Then
            ' Pos is one-based here. With "abcdef", Pos 4 and num 2, the leftward branch splits
            ' into "abc" and "def" and gives "adef". If fewer than num characters precede the
            ' position, all of them are dropped.
            Dim Pos As Integer = pre_num
            If posFromL Then
                Dim tmp1 As String = retStr.Substring(0, Pos - 1)
                Dim tmp2 As String = retStr.Substring(Pos - 1)
                If tmp1.Length >= num Then
                    retStr = tmp1.Substring(0, tmp1.Length - num) + tmp2
                Else
                    retStr = tmp2
                End If
            Else
                ' The rightward branch keeps the first Pos characters. With "abcdef", Pos 4 and
                ' num 2, it keeps "abcd" and deletes "ef". If fewer than num characters remain,
                ' only the head is kept.
                Dim tmp1 As String = retStr.Substring(0, Pos)
                Dim tmp2 As String = retStr.Substring(Pos)
                If tmp2.Length >= num Then
                    retStr = tmp1 + tmp2.Substring(num, tmp2.Length - num)
                Else
                    retStr = tmp1
                End If
            End If
        Else
            ' The code treats a non-negative SearchMatch result as the zero-based index of the
            ' match. A negative result leaves the sample unchanged.
            Dim Pos As Integer = TextAdv.SearchMatch(retStr, preStr, pre_num, p_fromLast)
            If Pos >= 0 Then
                If posFromL Then
                    Dim tmp1 As String = retStr.Substring(0, Pos)
                    Dim tmp2 As String = retStr.Substring(Pos)
                    If tmp1.Length >= num Then
                        retStr = tmp1.Substring(0, tmp1.Length - num) + tmp2
                    Else
                        retStr = tmp2
                    End If
                Else
                    ' For the rightward direction, deletion starts after the matched text. With
                    ' "a,bcd", a match of "," at index 1 and num 2, the result is "a,d".
                    Pos = Pos + preStr.Length
                    Dim tmp1 As String = retStr.Substring(0, Pos)
                    Dim tmp2 As String = retStr.Substring(Pos)
                    If tmp2.Length >= num Then
                        retStr = tmp1 + tmp2.Substring(num, tmp2.Length - num)
                    Else
                        retStr = tmp1
                    End If
                End If

            End If
        End If
        RichTextBox2.Text = retStr
    End Sub




    ''' <summary>
    ''' Previews deleting the span from a start point to an end point. CheckBox1 decides whether the
    ''' matched start and end texts are deleted as well, or kept.
    ''' </summary>
    Private Sub Sample_CalByLastPos(ByVal txt As String)
        On Error Resume Next
        Dim posToLastChar As Boolean = Me.CheckBox1.Checked
        Dim numSuf As Integer = 1
        Dim sufStr As String = ""
        Dim SufFromLast As Boolean = False
        Dim tpSuf As Integer = 0
        If Me.rd5.Checked Then
            tpSuf = 0
            numSuf = Me.TextBox_Num5.GetNum()
        ElseIf Me.rd6.Checked Then
            tpSuf = 1
            sufStr = Me.TextBox6.Text
            numSuf = Me.TextBox_Num6.GetNum()
            If Me.ComboBox2.Text = "从右数" Then
                SufFromLast = True
            Else
                SufFromLast = False
            End If
            If sufStr.Length = 0 Then Return
        ElseIf Me.rdLastPos.Checked Then
            tpSuf = 2
        End If
        '================================
        Dim pre_num As Integer = 1
        Dim preStr As String = ""
        Dim fromLast As Boolean = False
        Dim tp As Integer = 0
        If Me.rd1.Checked Then
            tp = 0
            pre_num = Me.TextBox_Num1.GetNum()
        ElseIf Me.rd2.Checked Then
            tp = 1
            preStr = Me.TextBox2.Text
            pre_num = Me.TextBox_Num2.GetNum()
            If Me.ComboBox1.Text = "从右数" Then
                fromLast = True
            Else
                fromLast = False
            End If
            If preStr.Length = 0 Then Return
        End If

        ' startPos and endPos are the zero-based indexes of the first and last deleted characters.
        ' A value of -1 means no match was found.
        Dim retStr As String = txt
        Dim startPos As Integer = -1
        Dim endPos As Integer = -1
        If tp = 0 Then
            startPos = pre_num - 1
        Else
            startPos = TextAdv.SearchMatch(retStr, preStr, pre_num, fromLast)
            If startPos >= 0 Then
                If (posToLastChar = False) Then '不包括这个文本
                    startPos = startPos + preStr.Length
                End If
            End If
        End If
        ' For an end text, excluding the match stops one character before it, and including it
        ' extends to its last character. Last position uses the final index.
        If tpSuf = 0 Then
            endPos = numSuf - 1
        ElseIf tpSuf = 1 Then
            endPos = TextAdv.SearchMatch(retStr, sufStr, numSuf, SufFromLast)
            If (endPos >= 0) Then
                If (posToLastChar = False) Then '不包括这个文本
                    endPos = endPos - 1
                Else
                    endPos = endPos + sufStr.Length - 1
                End If
            End If
        ElseIf tpSuf = 2 Then
            endPos = retStr.Length - 1
        End If
        '------------------
        Dim tmpStr As String = ""
        ' Text before startPos and after endPos is kept. For "abcdef" with a start of 2 and an end
        ' of 4, the indexes are 1 and 3, which gives "a" plus "ef" = "aef". An unmatched start, or
        ' an end before the start, empties the preview.
        If (startPos >= 0 And startPos <= endPos) Then
            If startPos >= 0 And startPos <= retStr.Length - 1 Then tmpStr += retStr.Substring(0, startPos)
            ' When endPos is the last character, nothing follows the span, so no tail is appended.
            If endPos >= 0 And endPos <= retStr.Length - 1 - 1 Then tmpStr += retStr.Substring(endPos + 1)
        Else
            tmpStr = ""
        End If


        RichTextBox2.Text = tmpStr

    End Sub
    ''' <summary>
    ''' Each change to a start or end option re-runs the preview so that RichTextBox2 stays in step
    ''' with the inputs.
    ''' </summary>
    Private Sub Rd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd1.CheckedChanged, rd2.CheckedChanged, rd4.CheckedChanged, rd5.CheckedChanged, rd6.CheckedChanged, rdLastPos.CheckedChanged
        On Error Resume Next
        SampleCal()
    End Sub
    Private Sub TextBox_Num1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Num1.ValueChanged, TextBox_Num2.ValueChanged, TextBox_Num4.ValueChanged, TextBox_Num5.ValueChanged, TextBox_Num6.ValueChanged
        On Error Resume Next
        SampleCal()
    End Sub
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        SampleCal()
    End Sub
    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        SampleCal()
    End Sub
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        SampleCal()
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        SampleCal()
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        SampleCal()
    End Sub
#End Region
End Class
End Namespace
