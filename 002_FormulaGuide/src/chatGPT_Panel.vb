Imports System.Text.RegularExpressions
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Tools
Imports SoftRegAPI
Imports Microsoft.Vbe.Interop
Imports System.Xml.Linq
Imports System.Security.Cryptography
Imports Microsoft.Vbe
Imports System.Threading
Imports System.Net

Imports Newtonsoft.Json
Imports System.IO
Imports System.Text

Namespace FormulaGuide
Partial Public Class chatGPT_Panel
    ''' <summary>
    ''' Set after the first confirmed ask, so the cost prompt in btnAsk_Click appears only once per
    ''' panel instance. Later asks skip the Yes/No dialog.
    ''' </summary>
    Dim hasPaidOnce As Boolean = False
    ''' <summary>
    ''' Shared buffer for getExcelFormula. It is cleared and refilled on each parse, and btnOK_Click
    ''' reads its first entry.
    ''' </summary>
    Dim excelFormulas As New List(Of String)()
    ''' <summary>
    ''' Separator that frames the editable middle part of each prompt template. The mode handlers
    ''' find the user's request between its last two occurrences, and PutQuestionsToGPT strips it
    ''' before sending.
    ''' </summary>
    Dim line As String = "=================="

    Public Sub New()
        InitializeComponent()
        ' rdoDataAnalysis has no Handles clause, so its click handler is attached here, once the
        ' designer controls exist.
        AddHandler rdoDataAnalysis.Click, AddressOf rdoDataAnalysis_Click
    End Sub

    Private Sub chatGPT_Panel_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        RichTextBox1.Focus()
        ' Opens in formula-generation mode, with the same default template that
        ' rdoGenerateFormula_Click loads: the example request sits between two separator lines.
        RichTextBox1.Text = "生成一个Excel公式:" & vbCrLf &
                            line & vbCrLf &
                            "例:求A列前十个单元格数字的总和" & vbCrLf &
                            line & vbCrLf &
                            "请直接输出公式。"

        btnOperate.Text = "写入单元格"
        btnOperate.Visible = True
        lblTip.Visible = True
        ckbSelectDataFromRange.Visible = False

        ' DropDownList stops free typing, so cmbEngine.Text can only be one of the listed items
        ' that btnAsk_Click compares against.
        cmbEngine.DropDownStyle = ComboBoxStyle.DropDownList

        SetLineSpace.Apply(RichTextBox1, 320)
        SetLineSpace.Apply(RichTextBox2, 320)
    End Sub
    ''' <summary>
    ''' Checks run in order before a paid request: balance lookup, non-empty text, cost against
    ''' balance, one-time confirmation, then the charge through VipGolden. Each failure restores the
    ''' button and exits, and the background request starts only after all of them pass.
    ''' </summary>
    Private Sub btnAsk_Click(sender As System.Object, e As System.EventArgs) Handles btnAsk.Click
        On Error Resume Next

        ' Any other engine shows the not-yet-available message and does nothing else.
        If cmbEngine.Text = "ChatGPT" Then
            RichTextBox2.Text = ""
            btnAsk.Text = "检查余额"
            btnAsk.Enabled = False
            ToolStripStatusLabel1.Text = "正在检查余额"
            ' Refresh repaints now, so the status text is visible while the balance call blocks
            ' the UI thread.
            Me.Refresh()

            Dim 当前财富值 As Double
            Dim st As String = ""
            ' DoGetGold fills the balance and an error text by reference, and st is shown to the
            ' user on failure.
            If Not UserGoldPanel1.DoGetGold(当前财富值, st) Then
                MSGTT("获取财富值出错了：" & st, MsgBoxStyle.Information, "公式向导")
                btnAsk.Text = "提问"
                btnAsk.Enabled = True
                Exit Sub
            End If

            ToolStripStatusLabel1.Text = "正在统计文字个数"
            Me.Refresh()
            Dim 文字个数 As Integer
            文字个数 = RichTextBox1.Text.Count

            If 文字个数 = 0 Then
                MSGTT("文字个数不能为0", MsgBoxStyle.Information, "公式向导")
                btnAsk.Text = "提问"
                btnAsk.Enabled = True
                Exit Sub
            End If

            Dim 预计消耗财富值 As Double
            预计消耗财富值 = 0.01

            If 预计消耗财富值 > 当前财富值 Then
                MSGTT("财富值不足。本次提问需要财富值:" & 预计消耗财富值 & "", MsgBoxStyle.Information, "公式向导")
                btnAsk.Text = "提问"
                btnAsk.Enabled = True
                Exit Sub
            End If

            ' The Yes/No prompt runs only until the first confirmed ask. Choosing No leaves
            ' hasPaidOnce False, so the prompt comes back next time.
            If Not hasPaidOnce Then
                If MSGTT("本次提问预计支出财富值:" & 预计消耗财富值 & ", 总计" & vbCrLf &
                      "是否继续？", MsgBoxStyle.YesNo, "公式向导") = MsgBoxResult.No Then
                    btnAsk.Text = "提问"
                    btnAsk.Enabled = True
                    Exit Sub

                End If
                hasPaidOnce = True
            End If


            btnAsk.Text = "AI思考中"
            Me.Refresh()
            ToolStripStatusLabel1.Text = "AI思考中，正在生成结果，请等待"
            Me.Refresh()
            ' btnOperate stays disabled until PutQuestionsToGPTThread finishes, so the answer
            ' can't be written or run while it is still being produced.
            btnOperate.Enabled = False

            Dim APPCODE As String = ""
            ' Passes the current balance, the cost and a count of 1. APPCODE comes back either as
            ' the code checked below or as the error text shown on failure.
            If Not VipGolden.GetAppCodeAndCost_GPT(当前财富值, 预计消耗财富值, 1, APPCODE) Then
                MSGTT("出错了：" & APPCODE, MsgBoxStyle.Information, "公式向导")
                btnAsk.Text = "提问"
                btnAsk.Enabled = True
                Exit Sub
            End If

            Dim code = APPCODE
            ' The request thread starts only for this one code value.
            Select Case code
                Case "x714k"
                    ' A separate thread keeps Excel's UI responsive during the HTTP call, and
                    ' IsBackground lets Excel exit without waiting for it.
                    Dim thread As New Thread(AddressOf PutQuestionsToGPTThread)
                    thread.IsBackground = True
                    thread.Start()
            End Select
        Else
            MSGTT("该服务暂未上线。", MsgBoxStyle.OkOnly, "公式向导")
        End If
    End Sub

    ''' <summary>
    ''' Reads the question, waits for PutQuestionsToGPT, shows the answer, then re-enables both
    ''' buttons that btnAsk_Click disabled.
    ''' </summary>
    Private Sub PutQuestionsToGPTThread()
        On Error Resume Next
        PR("PutQuestionsToGPTThread Tid:" & Thread.CurrentThread.ManagedThreadId)

        Dim response As String
        Dim input As String = RichTextBox1.Text
        response = PutQuestionsToGPT(input)

        RichTextBox2.Text = response
        ToolStripStatusLabel1.Text = "完成"
        Me.Refresh()

        btnAsk.Text = "提问"
        Me.Refresh()

        btnAsk.Enabled = True
        btnOperate.Enabled = True

    End Sub
    ''' <summary>
    ''' POSTs the prompt as a JSON string body and returns the trimmed response text. Any exception
    ''' is turned into an error message instead, so the caller always gets text to display.
    ''' </summary>
    Private Function PutQuestionsToGPT(input As String) As String
        Dim apiUrl As String = "http://203.0.113.10:80/api/Chat"

        ' The separators are removed, so only the instruction, the request and the trailing line
        ' are sent.
        input = input.Replace(line, "")

        Try

            ' Serializing a bare string yields a quoted JSON string literal with quotes and line
            ' breaks escaped; for example, a"b becomes "a\"b".
            Dim json As String = JsonConvert.SerializeObject(input)

            Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(json)

            Dim request As HttpWebRequest = WebRequest.Create(apiUrl)
            request.Method = "POST"
            request.ContentType = "application/json"
            ' ContentLength comes from the UTF-8 byte count, not the character count, because each
            ' Chinese character takes three bytes.
            request.ContentLength = data.Length

            Using stream = request.GetRequestStream()
                stream.Write(data, 0, data.Length)
            End Using


            Dim responseContent As String
            Using response As HttpWebResponse = request.GetResponse()

                Using reader As New StreamReader(response.GetResponseStream())
                    responseContent = reader.ReadToEnd()
                End Using
            End Using
            PutQuestionsToGPT = responseContent.Trim()
        Catch ex As Exception
            PutQuestionsToGPT = "遇到错误：" & ex.Message & "请与我们的工作人员联系。"
        End Try


    End Function

    ''' <summary>
    ''' Collects every function-style formula in the answer text into excelFormulas. It returns that
    ''' list, or Nothing when there is no match.
    ''' </summary>
    Private Function getExcelFormula(text As String) As List(Of String)
        If excelFormulas IsNot Nothing Then
            excelFormulas.Clear()
        Else
            excelFormulas = New List(Of String)()
        End If

        ' Matches = plus a function name plus a parenthesized argument list. The balancing group d
        ' counts open parentheses, and (?(d)(?!)) rejects a match left unbalanced, so
        ' =SUM(IF(A1>0,A1,0)) matches whole. A bare =A1 has no parentheses and is not matched.
        Dim regex As New Regex("=[A-Za-z]+\((?>[^()]+|\((?<d>)|\)(?<-d>))*(?(d)(?!))\)")
        Dim matches As MatchCollection = regex.Matches(text)

        For Each match As Match In matches
            excelFormulas.Add(match.Value)
        Next

        If excelFormulas IsNot Nothing And excelFormulas.Count > 0 Then
            Return excelFormulas
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Rebuilds the question for the analytic and data modes. The two generation modes return
    ''' early, so their text is kept as typed.
    ''' </summary>
    Sub refreshInput()
        On Error Resume Next

        If rdoGenerateFormula.Checked Then
            Exit Sub
        End If

        If rdoGenerateVBA.Checked Then
            Exit Sub
        End If

        If rdoAnalyticFormula.Checked Then
            ' The first cell's formula is used when the selection has one; otherwise an example
            ' formula is shown.
            Dim rng As Range = GLB.xlApp.Selection
            RichTextBox1.Text = "解析一个Excel公式:" & vbCrLf &
                        line & vbCrLf &
                        IIf(rng.HasFormula, rng.Cells(1, 1).Formula, "例:=AVERAGE(A:C)") & vbCrLf &
                        line & vbCrLf &
                        "字数限制在100以内。"
            btnOperate.Visible = False
            lblTip.Visible = True
        Else
            If rdoDataAnalysis.Checked Then
                Dim selectStr As String
                ' When the box is checked, the selected cells are appended as tab-separated rows
                ' under a data heading. When it is unchecked, nothing is appended.
                If ckbSelectDataFromRange.Checked Then
                    selectStr = "数据如下：" & vbCrLf & GetDataFromSelection()
                Else
                    selectStr = ""
                End If

                ' Trailing CR and LF characters are stripped, so the appended data doesn't end in
                ' a blank line.
                If selectStr.EndsWith(vbCrLf) Then
                    selectStr = selectStr.TrimEnd(vbCrLf.ToCharArray())
                End If

                ' Splitting on the separator gives the header, the request and the rest; "A" + sep
                ' + "B" + sep + "C" yields three parts. If the data prompt is already present,
                ' only the first two parts are kept and the data is re-added, so toggling replaces
                ' the data rather than stacking it.
                Dim parts As String() = RichTextBox1.Text.Split(New String() {line}, StringSplitOptions.RemoveEmptyEntries)
                Dim rt As String
                If RichTextBox1.Text.Contains("帮我处理以下数据") Then
                    rt = parts(0) + line + parts(1) + line + vbCrLf + selectStr
                    RichTextBox1.Text = rt
                Else

                    Dim str As String = "帮我处理以下数据:" & vbCrLf & line & vbCrLf & "例:删除数据的重复值," & vbCrLf & "以表格格式返回处理后的数据。" & vbCrLf & line & vbCrLf + selectStr
                    RichTextBox1.Text = str
                End If


                btnOperate.Text = "写入单元格"
                btnOperate.Visible = True
                lblTip.Visible = False
                ckbSelectDataFromRange.Visible = True
            End If
        End If
    End Sub

    Private Sub rdoGenerateFormula_Click(sender As System.Object, e As System.EventArgs) Handles rdoGenerateFormula.Click

        ' Switching modes keeps the user's request when coming from the VBA template: the text
        ' between the last two separators is carried over. Otherwise the default example is
        ' loaded.
        Dim lastIndex As Integer = RichTextBox1.Text.LastIndexOf(line)


        If lastIndex >= 0 Then
            ' Searching back from lastIndex - 1 finds the previous separator. With separators at
            ' 10 and 40 and a line length of 18, the Substring takes characters 28 to 39, which is
            ' the request with its surrounding line breaks.
            Dim secondLastIndex As Integer = RichTextBox1.Text.LastIndexOf(line, lastIndex - 1)

            If secondLastIndex >= 0 And RichTextBox1.Text.StartsWith("生成一段Excel的VBA代码") Then
                Dim str As String = RichTextBox1.Text
                RichTextBox1.Text = "生成一个Excel公式:" & vbCrLf &
                                        line &
                                        str.Substring(secondLastIndex + line.Length, lastIndex - secondLastIndex - line.Length) &
                                        line & vbCrLf &
                                        "请直接输出公式。"
            Else
                RichTextBox1.Text = "生成一个Excel公式:" & vbCrLf &
                                        line & vbCrLf &
                                        "例:求A列前十个单元格数字的总和" & vbCrLf &
                                        line & vbCrLf &
                                        "请直接输出公式。"
            End If
        Else
            RichTextBox1.Text = "生成一个Excel公式:" & vbCrLf &
                                line & vbCrLf &
                                "例:求A列前十个单元格数字的总和" & vbCrLf &
                                line & vbCrLf &
                                "请直接输出公式。"
        End If

        RichTextBox2.Text = ""

        btnOperate.Text = "写入单元格"
        btnOperate.Visible = True
        lblTip.Visible = True
        lblTip.Text = "描述越详细，结果越准确。"
        ckbSelectDataFromRange.Visible = False
    End Sub

    Private Sub rdoGenerateVBA_Click(sender As System.Object, e As System.EventArgs) Handles rdoGenerateVBA.Click
        Dim lastIndex As Integer = RichTextBox1.Text.LastIndexOf(line)

        If lastIndex >= 0 Then
            Dim secondLastIndex As Integer = RichTextBox1.Text.LastIndexOf(line, lastIndex - 1)

            ' Same carry-over in the other direction: the request between the separators of a
            ' formula template moves into the VBA template.
            If secondLastIndex >= 0 And RichTextBox1.Text.StartsWith("生成一个Excel公式") Then
                Dim str As String = RichTextBox1.Text
                RichTextBox1.Text = "生成一段Excel的VBA代码:" & vbCrLf &
                                        line &
                                        str.Substring(secondLastIndex + line.Length, lastIndex - secondLastIndex - line.Length) &
                                        line & vbCrLf &
                                        "请直接输出VBA代码。"
            Else
                RichTextBox1.Text = "生成一段Excel的VBA代码:" & vbCrLf &
                                        line & vbCrLf &
                                        "例:在第10行后插入N行" & vbCrLf &
                                        line & vbCrLf &
                                        "请直接输出VBA代码。"
            End If
        Else
            RichTextBox1.Text = "生成一段Excel的VBA代码:" & vbCrLf &
                                line & vbCrLf &
                                "例:在第10行后插入N行" & vbCrLf &
                                line & vbCrLf &
                               "请直接输出VBA代码。"
        End If
        RichTextBox2.Text = ""

        ' In VBA mode, btnOperate runs the generated code instead of writing to a cell.
        btnOperate.Text = "运行"
        btnOperate.Visible = True
        lblTip.Visible = True
        lblTip.Text = "描述越详细，结果越准确。"
        ckbSelectDataFromRange.Visible = False
    End Sub

    Private Sub rdoAnalyticFormula_Click(sender As System.Object, e As System.EventArgs) Handles rdoAnalyticFormula.Click
        RichTextBox2.Text = ""

        Dim rng As Range = GLB.xlApp.Selection
        RichTextBox1.Text = "解析一个Excel公式:" & vbCrLf &
                        line & vbCrLf &
                        IIf(rng.Cells(1, 1).HasFormula, rng.Cells(1, 1).Formula, "例:=AVERAGE(A:C)") & vbCrLf &
                        line & vbCrLf &
                        "字数限制在100以内。"
        ' Analysis results are only read, so the write button is hidden.
        btnOperate.Visible = False
        lblTip.Text = "可直接读取选中单元格的公式。"

        lblTip.Visible = True
        ckbSelectDataFromRange.Visible = False
    End Sub

    ' Wired in New. refreshInput writes this mode's question (with the selection's data when
    ' ckbSelectDataFromRange is checked) and shows its controls.
    Private Sub rdoDataAnalysis_Click(sender As System.Object, e As System.EventArgs)
        RichTextBox2.Text = ""
        refreshInput()
    End Sub

    ''' <summary>
    '''     通常用于程序自动处理Excel数据时，自动获取Selection用。如1个单元，或1个区域。
    ''' </summary>
    Function GetDataFromSelection() As String
        Dim CurSheet As Worksheet = GLB.xlApp.ActiveSheet
        Dim s As String = ""
        Dim CurSelection As Range = CurSheet.Application.Selection
        ' Intersect trims the selection to the used range, so whole-column selections don't walk
        ' empty cells. It gives Nothing when the two don't overlap, and isEmpty treats that as
        ' empty.
        CurSelection = GLB.xlApp.Intersect(CurSheet.UsedRange, CurSelection)

        If isEmpty(CurSelection) Then
            Return vbCrLf
        End If
        ' With three columns, col runs 1 to 3 and the fourth cell starts a new line. This depends
        ' on For Each visiting cells row by row.
        Dim columnCount As Integer = CurSelection.Columns.Count
        Dim col As Integer = 1
        For Each cell As Range In CurSelection
            If Not String.IsNullOrEmpty(cell.Value) Then
                s = s & cell.Value.ToString
            End If
            s = s & Chr(9)
            col += 1
            If col > columnCount Then
                s = s & vbCrLf
                col = 1
            End If
        Next
        ' The limit is checked on the finished text, tabs and line breaks included.
        If s.Length > 500 Then
            s = "选中数据过多，请控制在500字符以内。"
            Return s
        End If
        Return s
    End Function

    ''' <summary>
    ''' True when the range is Nothing or when every cell's Value is null or empty. Single-cell and
    ''' multi-cell ranges take separate branches.
    ''' </summary>
    Private Function isEmpty(rng As Range) As Boolean
        If rng Is Nothing Then
            Return True
        End If

        If rng.Count = 1 Then
            If Not String.IsNullOrEmpty(rng.Value) Then
                Return False
            End If
        End If

        If rng.Count > 1 Then
            For Each cell As Range In rng
                If Not String.IsNullOrEmpty(cell.Value) Then
                    Return False
                End If
            Next
            Return True
        End If

        Return True
    End Function

    ''' <summary>
    ''' Acts on the answer according to the checked mode: writes the first formula to a cell, runs
    ''' the code as a temporary module, hides the button, or pastes tab-separated rows into a range
    ''' the user picks.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOperate.Click
        If rdoGenerateFormula.Checked Then

            Try
                ' Assuming the selected cell is stored in a variable called selectedCell
                Dim selectedCell As Range = TryCast(Globals.ThisAddIn.Application.Selection, Range)
                ' Insert the formula result into the selected cell
                excelFormulas = getExcelFormula(RichTextBox2.Text)
                ' Only the top-left cell of the selection receives the formula. Assigning text
                ' that starts with = to Value makes Excel treat it as a formula.
                Dim rng As Range = selectedCell.Cells(1, 1)
                ' When nothing matched, excelFormulas is Nothing and this indexing throws, so the
                ' Catch shows the message.
                rng.Cells(1, 1).Value = excelFormulas(0)
            Catch ex As Exception
                MSGTT(ex.Message, MsgBoxStyle.OkOnly, "公式向导")
            End Try

        ElseIf rdoGenerateVBA.Checked Then
            Dim thisWb As Workbook = GLB.xlApp.ActiveWorkbook
            Dim vbComp As Microsoft.Vbe.Interop.VBComponent = Nothing
            Try
                ' 获取功能区VBA代码（假设功能区VBA代码已保存到funVbaCode字符串中）
                Dim wbVBAProj As Microsoft.Vbe.Interop.VBProject = GLB.xlApp.ActiveWorkbook.VBProject
                Dim funVbaCode As String = RichTextBox2.Text
                ' 将功能区VBA代码写入Excel工作簿
                vbComp = thisWb.VBProject.VBComponents.Add(vbext_ComponentType.vbext_ct_StdModule)
                ' The fixed name lets the Run call qualify the macro as MyModule.name and lets
                ' VBComponentRemove find the module afterwards.
                vbComp.Name = "MyModule"

                ' 解析VBA代码，获取主程序入口
                Dim regex As Regex = New Regex("(?:Function|Sub)\s+([^\s(]+)")
                Dim match As Match = regex.Match(funVbaCode)
                ' The first Sub or Function name becomes the entry point; for example, "Sub
                ' InsertRows()" yields InsertRows. With no match, the name is empty.
                Dim mainMacroName As String = match.Groups(1).Value


                vbComp.CodeModule.InsertLines(1, funVbaCode)


                ' 运行主程序
                thisWb.Application.Run("MyModule." & mainMacroName)
                ' Removing the module by name after a successful run returns the project's module
                ' list to its earlier state.
                VBComponentRemove(wbVBAProj, vbComp.Name)
            Catch ex As Exception
                ' The added module goes also when the macro fails, so a later run can add it again.
                If vbComp IsNot Nothing Then VBComponentRemove(thisWb.VBProject, vbComp.Name)
                MSGTT(ex.Message, MsgBoxStyle.OkOnly, "公式向导")
            End Try
        ElseIf rdoAnalyticFormula.Checked Then
            btnOperate.Visible = False
        ElseIf rdoDataAnalysis.Checked Then
            Try
                ' Type:=8 makes Application.InputBox return a range the user picks. If the user
                ' cancels, it returns False, the assignment fails and the Catch reports it.
                Dim targetRange As Range = GLB.xlApp.InputBox("请选择存放区域(选一个单元格)", "存放区域", Type:=8)
                targetRange = targetRange.Cells(1, 1)
                ' Each line of the answer becomes a row, and the widest row sets the column count.
                ' For example, "a<tab>b" and "c" give 2 rows by 2 columns, and the short row's
                ' missing cell stays Nothing.
                Dim numRows As Integer = RichTextBox2.Lines.Length
                Dim numColumns As Integer = 0

                ' Calculate the maximum number of columns in the text data
                For i As Integer = 0 To numRows - 1
                    Dim rowData As String = RichTextBox2.Lines(i)
                    Dim values As String() = rowData.Split(New Char() {Chr(9)}, StringSplitOptions.None)
                    numColumns = Math.Max(numColumns, values.Length)
                Next

                ' Create a 二维数组 to store the text data
                Dim dataArray(numRows - 1, numColumns - 1) As String

                ' Populate the dataArray with the text data
                For i As Integer = 0 To numRows - 1
                    Dim rowData As String = RichTextBox2.Lines(i)
                    Dim values As String() = rowData.Split(New Char() {Chr(9)}, StringSplitOptions.None)

                    For j As Integer = 0 To values.Length - 1
                        dataArray(i, j) = values(j)
                    Next
                Next

                ' Resize the targetRange to fit the data
                targetRange = targetRange.Resize(numRows, numColumns)

                ' Insert the 二维数组 into the Excel range
                targetRange.Value = dataArray
            Catch ex As Exception
                MSGTT(ex.Message, MsgBoxStyle.OkOnly, "公式向导")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns True when a component with the given name was found and removed, and False
    ''' otherwise. On Error Resume Next keeps a failing Remove from raising.
    ''' </summary>
    Public Function VBComponentRemove(ByVal VBProj As Microsoft.Vbe.Interop.VBProject, ByVal VBCompName As String) As Boolean
        ' 根据VBComponents的Name属性删除一个编程单元
        On Error Resume Next
        Dim xVBComp As Microsoft.Vbe.Interop.VBComponent

        VBComponentRemove = False
        For Each xVBComp In VBProj.VBComponents
            If xVBComp.Name = VBCompName Then
                VBComponentRemove = True
                VBProj.VBComponents.Remove(xVBComp)
                ' Enumeration stops right after the collection changes, so the loop never
                ' continues over the modified list.
                Exit For
            End If
        Next
    End Function

    Private Sub lblClear_Click(sender As System.Object, e As System.EventArgs) Handles lblClear.Click
        On Error Resume Next
        RichTextBox2.Text = ""
    End Sub

    Private Sub lblCopy_Click(sender As System.Object, e As System.EventArgs) Handles lblCopy.Click
        On Error Resume Next

        Dim textToCopy As String = RichTextBox2.Text
        Clipboard.SetDataObject(textToCopy)
    End Sub

    Private Sub ckbSelectDataFromRange_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbSelectDataFromRange.CheckedChanged
        ' Toggling the checkbox rebuilds the data prompt, so the selection's data is added or
        ' dropped at once.
        refreshInput()
    End Sub
End Class
End Namespace
