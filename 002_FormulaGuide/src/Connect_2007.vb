' Ribbon callbacks for an Excel add-in, each opening a link, a settings form or one of many
' formula-building forms, plus four routines that wrap or unwrap the formulas of the selected
' cells in iferror or round. The btn_lg, btn_text, btn_find, btn_math, btn_date and btn_extract
' routines map a numeric index to a new form or routine. The four wrap and unwrap routines share
' one pattern: validate the selection, read it through RangeOp, rewrite formulas cell by cell,
' record a backup, then write back. InitCom_Fun makes sure the FormulaUDF.UDF automation add-in is
' installed and caches that result in g_IsFunComInstalled.
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Office.Interop
Namespace FormulaGuide
Module Connect_2007
    ''' <summary>
    ''' Set to True by InitCom_Fun once the FormulaUDF.UDF add-in is found or added, so later calls
    ''' return at once; nothing shown here sets it back to False.
    ''' </summary>
    Public g_IsFunComInstalled As Boolean = False

    ''' <summary>
    ''' Shared handler for ribbon items that have no feature yet; it only shows a notice box titled
    ''' with the add-in's caption.
    ''' </summary>
    Sub undefined_fun(control As Microsoft.Office.Core.IRibbonControl)
        Comm.MSGTT("本功能未开放。", MsgBoxStyle.OkOnly, "公式向导")

    End Sub
    ''' <summary>
    ''' Unlike most handlers here, this one and btn_ExcelVedio_act and btn_SoftReg take no
    ''' IRibbonControl argument; each Process.Start with a URL hands it to the system's default
    ''' handler.
    ''' </summary>
    Sub btn_FormulaQuery_act()
        System.Diagnostics.Process.Start("http://velnomex.com/School/Formula/index.aspx")
    End Sub
    Sub btn_ExcelComm_act(control As Microsoft.Office.Core.IRibbonControl)
        System.Diagnostics.Process.Start("http://www.velnomex.com")
    End Sub
    Sub btn_SolveOnline_act(control As Microsoft.Office.Core.IRibbonControl)
        ' The link uses a custom protocol that may have no registered handler, so any error from
        ' Process.Start is ignored rather than raised to Excel.
        On Error Resume Next
        System.Diagnostics.Process.Start("tencent://message/?uin=10000")
    End Sub
    Sub btn_ExcelVedio_act()
        System.Diagnostics.Process.Start("http://www.velnomex.com/Course.aspx")
    End Sub
    Sub btn_SettingCenter_act(control As Microsoft.Office.Core.IRibbonControl)
        ' Each click creates a new modeless settings form; an already open one is not reused.
        Dim f As New Setting_Form
        f.Show()

    End Sub
    Sub btn_AboutVelnoMex_act(control As Microsoft.Office.Core.IRibbonControl)
        Dim f As New Setting_Form
        f.Show()
        ' ShowAbout is called after Show, so the form is already visible when it switches to its
        ' about view.
        f.ShowAbout()
    End Sub
    Sub btn_SoftReg()
        Dim f As New Setting_Form
        f.Show()
        ' Same pattern as the about button, but switching to the registration view.
        f.ShowReg()
    End Sub
    Sub btn_DingzhiFuwu_act(control As Microsoft.Office.Core.IRibbonControl)
        System.Diagnostics.Process.Start("http://www.velnomex.com/WebService/app.aspx?action=dingzhi")
    End Sub
    Sub btn_Suggest_act(control As Microsoft.Office.Core.IRibbonControl)
        System.Diagnostics.Process.Start("http://www.velnomex.com/WebService/app.aspx?action=suggest")
    End Sub
    Sub btn_moreTool_act(control As Microsoft.Office.Core.IRibbonControl)
        System.Diagnostics.Process.Start("http://www.velnomex.com/WebService/app.aspx?action=moretool")
    End Sub
    Sub btn_Annouce_act(control As Microsoft.Office.Core.IRibbonControl)
        System.Diagnostics.Process.Start("http://www.velnomex.com")
    End Sub
    Sub btn_HelpGif_act(control As Microsoft.Office.Core.IRibbonControl)
        On Error Resume Next
        ' The help page is resolved relative to GLB.AppPath; if the file is missing, On Error
        ' Resume Next lets the call fail silently.
        Dim uri As String = Path.Combine(GLB.AppPath, "Help\Help.html")
        System.Diagnostics.Process.Start(uri)
    End Sub

#Region "btn_act fun"
    ''' <summary>
    ''' 逻辑part
    ''' </summary>
    Sub btn_lg(index As Integer)
        ' Dispatches a logic-menu index to a new form, or to one of the in-module formula
        ' rewriters; an index with no case does nothing.
        Select Case index
            Case 102
                Dim f As New Form_LogicIsNumber
                f.Show()
            Case 103
                Dim f As New Form_Logic_ContainString
                f.Show()
            Case 105
                Dim f As New Form_Logic_Odd
                f.Show()
            Case 1022
                Dim f As New Form_LogicEqual
                f.Show()
            Case 106
                Dim f As New CountGrade_Form
                f.Show()
            Case 0
                Dim f As New Form_LogicNumber
                f.Show()
            Case 1
                Dim f As New Form_Logic_Same
                f.Show()
            Case 2
                Dim f As New Form_Logic_NullCell
                f.Show()
            Case 201
                Dim f As New Form_Logic_IfError
                f.Show()
            Case 202
                ' Cases 202 to 206 run routines of this module directly on the current selection
                ' instead of opening a form.
                btn_iferror_add()
            Case 203
                btn_iferror_del()
            Case 204
                Dim f As New Form_FileExists
                f.Show()
            Case 205
                Call btn_round_add()
            Case 206
                Call btn_round_del()
        End Select
    End Sub
    ''' <summary>
    ''' 文本操作
    ''' </summary>
    Sub btn_text(index As Integer)
        ' Text-menu dispatcher; the 100 to 107 cases reuse three forms and pick the starting tab,
        ' while the others each open their own form.
        Select Case index
            '文本处理
            Case 100
                Dim f As New Form_Text_Substring
                ' ShowTab is called before Show, so the form opens already on the chosen tab: 100
                ' gives tab 0, 101 tab 2, 102 tab 1.
                f.ShowTab(0)
                f.Show()
            Case 101
                Dim f As New Form_Text_Substring
                f.ShowTab(2)
                f.Show()
            Case 102
                Dim f As New Form_Text_Substring
                f.ShowTab(1)
                f.Show()
            Case 103
                Dim f As New Form_Text_Upper
                f.ShowTab(0)
                f.Show()
            Case 104
                Dim f As New Form_Text_Upper
                f.ShowTab(1)
                f.Show()
            Case 105
                Dim f As New Form_Text_Upper
                f.ShowTab(2)
                f.Show()
            Case 106
                Dim f As New Form_Text_Replace
                f.ShowTab(0)
                f.Show()
            Case 107
                Dim f As New Form_Text_Replace
                f.ShowTab(1)
                f.Show()
            Case 0
                Dim f As New Form_Text_Trim
                f.Show()
            Case 1
                Dim f As New Form_Sum_Com
                f.Show()
            Case 2
                ' Opens the same form as btn_lg case 1022, so two menu entries lead to one dialog.
                Dim f As New Form_LogicEqual
                f.Show()
            Case 201
                Dim f As New Form_TextSplit
                f.Show()
            Case 202
                Dim f As New Form_TextMatchRate
                f.Show()
            Case 203
                Dim f As New Form_TextMatch
                f.Show()
            Case 204
                Dim f As New Form_TextCommon
                f.Show()
            Case 205
                Dim f As New Form_pinyin
                f.Show()
            Case 206
                Dim f As New Form_ZhCode
                f.Show()
            Case 207
                Dim f As New Form_EvaluateRange
                f.Show()
            Case 208
                Dim f As New Form_EvaluateExp
                f.Show()
            Case 209
                Dim f As New Form_TextCutMid
                f.Show()
            Case 210
                Dim f As New Form_AutoFill
                f.Show()
            Case 211
                Dim f As New Form_Text_Regex
                f.Show()
            Case 212
                Dim f As New Form_ColsIndex
                f.Show()
            Case 213
                Dim f As New Form_FillNum
                f.Show()
            Case 214
                Dim f As New Form_Text_ZXing
                f.Show()
        End Select
    End Sub

    ''' <summary>
    ''' 查找函数
    ''' </summary>
    Sub btn_find(index As Integer)
        ' Lookup-menu dispatcher; indexes 0 to 2 and 100 to 101 each open their own form.
        Select Case index
            Case 100
                Dim f As New Form_Find_RepeatOneCol
                f.Show()
            Case 101
                Dim f As New Form_MLookup
                f.Show()

            Case 0
                Dim f As New Form_Find1
                f.Show()
            Case 1
                Dim f As New Form_Find2
                f.Show()
            Case 2
                Dim f As New Form_Find3
                f.Show()
        End Select
    End Sub
    ''' <summary>
    ''' 数学函数
    ''' </summary>
    Sub btn_math(index As Integer)
        ' Math-menu dispatcher covering three index bands (0 to 11, 100 to 104, 201 to 212); any
        ' other value is ignored.
        Select Case index
            Case 100
                Dim f As New Form_Math_SumIf
                f.Show()
            Case 101
                Dim f As New Form_Math_AverageIf
                f.Show()
            Case 102
                Dim f As New Form_Math_CountIf
                f.Show()
            Case 103
                Dim f As New Form_Math_RMB
                f.Show()
            Case 104
                Dim f As New Form_Math_RMB2
                f.Show()

            Case 0
                Dim f As New Form_Math_Sum
                f.Show()
            Case 1
                Dim f As New Form_Math_Average
                f.Show()
            Case 2
                Dim f As New Form_Math_Count
                f.Show()
            Case 3
                Dim f As New Form_Math_Large
                f.Show()
            Case 4
                Dim f As New Form_Math_Small
                f.Show()
            Case 5
                Dim f As New Form_Math_Rank
                f.Show()
            Case 6
                Dim f As New Form_Math_Round
                f.Show()
            Case 7
                Dim f As New Form_Math_Int
                f.Show()
            Case 8
                Dim f As New Form_Math_Decimal
                f.Show()
            Case 9
                Dim f As New Form_Math_Abs
                f.Show()
            Case 10
                Dim f As New Form_Math_Mod
                f.Show()
            Case 11
                Dim f As New Form_Math_Rand
                f.Show()
            Case 201
                Dim f As New Form_BgColorSum
                f.Show()
            Case 202
                Dim f As New Form_BgColorCount
                f.Show()
            Case 203
                Dim f As New Form_FgColorSum
                f.Show()
            Case 204
                Dim f As New Form_FgColorCount
                f.Show()

            Case 205
                Dim f As New Form_Math_Round2
                f.Show()

            Case 206
                Dim f As New Form_MergeSum
                f.Show()

            Case 207
                Dim f As New Form_MergeCellsCount
                f.Show()

            Case 208
                Dim f As New Form_Perspective
                f.Show()
            Case 209
                Dim f As New Form_NumScope
                f.Show()
            Case 210
                Dim f As New Form_SumNRow
                f.Show()
            Case 211
                Dim f As New Form_SumNCol
                f.Show()
            Case 212
                Dim f As New Form_Math_RandomSampling
                f.Show()
        End Select
    End Sub

    ''' <summary>
    ''' 日期函数
    ''' </summary>
    Sub btn_date(index As Integer)
        ' Date-menu dispatcher; only the listed indexes open a form.
        Select Case index
            Case 100
                Dim f As New Form_Date_Now
                f.Show()
            Case 101
                Dim f As New Form_Date_Today
                f.Show()
            Case 102
                Dim f As New Form_Date_TextToTime
                f.Show()
            Case 103
                Dim f As New Form_Date_TimeToFixed
                f.Show()
            Case 104
                Dim f As New Form_ZhLunarDate
                f.Show()
            Case 0
                Dim f As New Form_Date_GetPart
                f.Show()
            Case 1
                Dim f As New Form_DateTimeCount
                f.Show()
            Case 2
                Dim f As New Form_Date_AddDec
                f.Show()
            Case 201
                Dim f As New Form_DateScope
                f.Show()

        End Select
    End Sub

    ''' <summary>
    ''' 提取函数
    ''' </summary>
    Sub btn_extract(index As Integer)
        ' Extraction-menu dispatcher; its indexes start at 1, so 0 opens nothing.
        Select Case index
            Case 1
                Dim f As New Form_GetComment
                f.Show()
            Case 2
                Dim f As New Form_GetBgColor
                f.Show()
            Case 3
                Dim f As New Form_GetFgColor
                f.Show()
            Case 4
                Dim f As New Form_GetSheetName
                f.Show()
            Case 5
                Dim f As New Form_GetFormula
                f.Show()
            Case 6
                Dim f As New Form_TextGetExp
                f.Show()
            Case 7
                Dim f As New Form_TextGetNum
                f.Show()
        End Select
    End Sub
    ''' <summary>
    ''' 添加IfError函数
    ''' </summary>
    Sub btn_iferror_add()
        ' Errors from any step are swallowed so the loop keeps going; the last one is reported on
        ' the status bar at the end.
        On Error Resume Next
        ' A Nothing result means there is no usable selection; the user is told and nothing is
        ' changed.
        Dim rng As Excel.Range = ExcelHelper.GetSelectionValid
        If rng Is Nothing Then
            Comm.MSGTT("请选择有效区域", vbInformation, "公式向导")
            Exit Sub
        End If

        Dim fx As String
        Dim rop As RangeOp
        Dim fallback As String
        Dim cellValue As Object
        ' InputBox Type 3 accepts a number or text; Cancel returns the Boolean False, which is why
        ' the result's type is checked before its value.
        Dim errV = xlApp.InputBox("若计算结果为错误，则返回值为:", "添加iferror函数，返回指定错误内容", , , , , , 3)
        ' Comparing type names tells a Cancel apart from a typed value, so that an entered 0 or
        ' text is not taken as Cancel.
        If errV.GetType.Name = GetType(Boolean).Name Then
            If errV = False Then Exit Sub
        End If
        fallback = errV

        ' Text fallbacks are quoted, with their quotes doubled, so the formula returns a string, and
        ' numbers are inserted as written. Example: entering N/A gives =iferror(A1/B1,"N/A"), and
        ' entering 0 gives =iferror(A1/B1,0).
        If Not IsNumeric(fallback) Then
            fallback = """" & fallback.Replace("""", """""") & """"
        End If
        ' RangeOp.Read loads the selection into 1-based data (values) and fml (formulas) arrays;
        ' only fml is changed, and Write pushes it back.
        rop = New RangeOp(rng)
        rop.Read()
        For i = 1 To rop.rows
            For j = 1 To rop.cols
                cellValue = rop.data(i, j)
                fx = rop.fml(i, j)
                ' Cells whose value is Nothing or blank are skipped, so empty cells don't get an
                ' iferror formula.
                If Not cellValue Is Nothing Then
                    If cellValue.ToString.Trim <> "" Then
                        If RangeOp.isFormula(fx) Then
                            rop.fml(i, j) = "=iferror(" & fx.Substring(1) & "," & fallback & ")"
                        Else
                            ' Non-formula cells get their own value back in fml, so the write
                            ' leaves their content as it was.
                            rop.fml(i, j) = cellValue
                            '以下将会设置为公式格式化
                        End If
                    End If
                End If

            Next
        Next

        ' The range's values are recorded before Write changes them, and Backup_DoOK then labels
        ' that record with the action name; putting the backup after Write would record the new
        ' content instead.
        Backup_Sheet.Backup_RngValue(rng)
        rop.Write(True)

        Backup_Sheet.Backup_DoOK("添加iferror函数，返回指定错误内容")

        ' Because of Resume Next, Err still holds the last error raised anywhere in the routine; a
        ' nonzero number is shown on the status bar instead of in a dialog.
        If Err.Number Then
            xlApp.StatusBar = "发生错误：" & Err.Number & "," & Err.Description
        End If
    End Sub
    ''' <summary>
    ''' 删除iferror函数
    ''' </summary>
    Sub btn_iferror_del()
        On Error Resume Next
        ' Same selection check as the add routine; only cells whose formula starts with a wrapping
        ' iferror are changed.
        Dim rng As Excel.Range = ExcelHelper.GetSelectionValid
        If rng Is Nothing Then
            Comm.MSGTT("请选择有效区域", vbInformation, "公式向导")
            Exit Sub
        End If

        Dim fx As String
        Dim rop As RangeOp
        Dim comma As Long
        rop = New RangeOp(rng)
        rop.Read()

        Dim fs As String
        For i = 1 To rop.rows
            For j = 1 To rop.cols
                fx = rop.fml(i, j)
                ' Plain values are never touched; only formulas are checked for an outer iferror.
                If RangeOp.isFormula(fx) Then
                    fs = fx
                    ' 9 is the length of "=iferror(". The inner expression is the text between it
                    ' and the comma that ends its first argument; a formula whose iferror closes
                    ' before its end is left alone. Example: =iferror(A1/B1,0) has that comma at
                    ' index 14, so Substring(9, 5) gives A1/B1, written back as =A1/B1.
                    If fs.Substring(0, 9).ToLower = "=iferror(" And fs.Last() = ")" Then
                        ' FirstArgComma finds the comma at bracket depth 0 outside quotes, so
                        ' commas inside inner calls such as =iferror(SUM(A1,B1),0) are skipped and
                        ' SUM(A1,B1) is kept whole.
                        comma = FirstArgComma(fs, 9)
                        If comma >= 0 Then
                            fs = fs.Substring(9, comma - 9)
                            ' A numeric inner part is written as a plain constant (=iferror(5,0)
                            ' becomes 5); an empty first argument, as in =iferror(,0), writes an
                            ' empty string.
                            If fs.Length > 0 Then
                                If Not IsNumeric(fs) Then
                                    fs = "=" & fs
                                End If

                            End If
                            ' Only reached when the first-argument comma was found; otherwise the
                            ' cell's formula stays in fml unchanged.
                            rop.fml(i, j) = fs
                        End If
                    End If
                End If

            Next
        Next

        Backup_Sheet.Backup_RngValue(rng)
        rop.Write(True)

        Backup_Sheet.Backup_DoOK("删除iferror函数")

        If Err.Number Then
            xlApp.StatusBar = "发生错误：" & Err.Number & "," & Err.Description
        End If
    End Sub
    ''' <summary>
    ''' 添加round
    ''' </summary>
    Sub btn_round_add()
        On Error Resume Next
        Dim rng As Excel.Range = ExcelHelper.GetSelectionValid
        If rng Is Nothing Then
            Comm.MSGTT("请选择有效区域", vbInformation, "公式向导")
            Exit Sub
        End If

        Dim fx As String
        Dim rop As RangeOp
        Dim dec As Integer
        Dim cellValue As Object

        ' InputBox Type 1 only accepts numbers and proposes 2 as the default; Cancel returns
        ' False, which the Boolean test catches.
        Dim decV = xlApp.InputBox("要保留小数位数", "添加Round函数，四舍五入", 2, , , , , 1)
        If decV Is Nothing Then Exit Sub
        If TypeOf decV Is Boolean Then Exit Sub
        ' Negative entries are made positive, so -2 gives round(...,2), never a negative digit
        ' count.
        dec = Math.Abs(Convert.ToInt32(decV))


        rop = New RangeOp(rng)
        rop.Read()
        For i = 1 To rop.rows
            For j = 1 To rop.cols
                cellValue = rop.data(i, j)
                fx = rop.fml(i, j)
                If Not cellValue Is Nothing Then
                    ' Only numeric non-string values are wrapped, so text that looks like a number
                    ' and blank cells are skipped.
                    If IsNumeric(cellValue) And Not TypeOf cellValue Is String And cellValue.ToString.Trim <> "" Then
                        If RangeOp.isFormula(fx) Then
                            rop.fml(i, j) = "=round(" & fx.Substring(1) & "," & dec & ")"
                        Else
                            ' A constant is wrapped as written: 3.14159 with 2 places becomes
                            ' =round(3.14159,2).
                            rop.fml(i, j) = "=round(" & cellValue & "," & dec & ")"
                        End If
                    End If
                End If

            Next
        Next

        Backup_Sheet.Backup_RngValue(rng)
        rop.Write(True)

        Backup_Sheet.Backup_DoOK("添加Round函数")

        If Err.Number Then
            xlApp.StatusBar = "发生错误：" & Err.Number & "," & Err.Description
        End If
    End Sub
    ''' <summary>
    ''' 删除round
    ''' </summary>
    Sub btn_round_del()
        On Error Resume Next
        Dim rng As Excel.Range = ExcelHelper.GetSelectionValid
        If rng Is Nothing Then
            Comm.MSGTT("请选择有效区域", vbInformation, "公式向导")
            Exit Sub
        End If

        Dim fx As String
        Dim rop As RangeOp
        Dim comma As Long
        rop = New RangeOp(rng)
        rop.Read()

        Dim fs As String
        For i = 1 To rop.rows
            For j = 1 To rop.cols
                fx = rop.fml(i, j)
                If RangeOp.isFormula(fx) Then
                    fs = fx
                    ' 7 is the length of "=round(". Example: =round(A1*1.1,2) has the comma after its
                    ' first argument at index 13, so Substring(7, 6) gives A1*1.1, written back as
                    ' =A1*1.1; a formula whose round closes before its end is left alone.
                    If fs.Substring(0, 7).ToLower = "=round(" And fs.Last() = ")" Then
                        ' Unlike the iferror case, no quoting rules affect the digits argument;
                        ' the same FirstArgComma scan is reused with a start index of 7.
                        comma = FirstArgComma(fs, 7)
                        If comma >= 0 Then
                            fs = fs.Substring(7, comma - 7)
                            If fs.Length > 0 Then
                                If Not IsNumeric(fs) Then
                                    fs = "=" & fs
                                End If

                            End If
                            ' A numeric inner part becomes a constant, for example =round(2.5,0)
                            ' becomes 2.5.
                            rop.fml(i, j) = fs
                        End If
                    End If
                End If

            Next
        Next

        Backup_Sheet.Backup_RngValue(rng)
        rop.Write(True)
        Backup_Sheet.Backup_DoOK("删除Round函数")

        If Err.Number Then
            xlApp.StatusBar = "发生错误：" & Err.Number & "," & Err.Description
        End If
    End Sub

    ''' <summary>
    ''' The index of the comma that ends the first argument of the call opened just before index
    ''' first, skipping text in quotes and in inner brackets; -1 when that call closes before fs ends.
    ''' </summary>
    Private Function FirstArgComma(ByVal fs As String, ByVal first As Integer) As Integer
        ' depth counts open brackets after index first, quoted tracks string literals, and comma
        ' keeps the first top-level comma found.
        Dim depth As Integer = 0, quoted As Boolean = False, comma As Integer = -1
        For k As Integer = first To fs.Length - 1
            ' Every quote character toggles the state, so a doubled quote inside a string, as in
            ' "a""b", toggles twice and leaves the scan still inside the string.
            If fs(k) = """"c Then
                quoted = Not quoted
            ElseIf quoted Then
            ElseIf fs(k) = "("c Or fs(k) = "{"c Then
                depth += 1
            ElseIf fs(k) = ")"c Or fs(k) = "}"c Then
                depth -= 1
                ' Depth below zero is the bracket that closes the outer call. At the last
                ' character the comma is returned, else -1: =iferror(A1,0)*(B1) closes at index 13
                ' of 19 characters and gives -1.
                If depth < 0 Then Return If(k = fs.Length - 1, comma, -1)
            ElseIf fs(k) = ","c And depth = 0 And comma < 0 Then
                ' Only the first comma at depth 0 is kept; the later ones belong to further
                ' arguments.
                comma = k
            End If
        Next
        ' Reached when the closing bracket of the outer call never appears, for example in an
        ' unbalanced formula.
        Return -1
    End Function
#End Region

    '检测公式向导函数模块是否开启
    Function InitCom_Fun() As Boolean
        ' Any failure jumps to er, which reports the error and returns False.
        On Error GoTo er
        ' The cached flag skips the add-in scan after the first success.
        If g_IsFunComInstalled Then Return True
        Dim f As Excel.AddIn

        PR(" Addin: " & xlApp.AddIns.Count)
        ' The installed add-ins are written to the log, then searched for the one whose progID is
        ' FormulaUDF.UDF; a match is switched on if needed.
        For Each f In xlApp.AddIns
            PR(f.Name & f.FullName)
            '筛选公式向导custom加载项
            If f.progID = "FormulaUDF.UDF" Then
                If Not f.Installed Then
                    f.Installed = True
                End If
                g_IsFunComInstalled = True
                Return True
            End If
        Next

        ' If no installed add-in matches, it is added by ProgID and switched on; failure here,
        ' such as an unregistered ProgID, goes to er.
        Dim udfAddIn As Excel.AddIn = xlApp.AddIns.Add("FormulaUDF.UDF")
        udfAddIn.Installed = True
        g_IsFunComInstalled = True
        Return True
' The message names the menu path for enabling FormulaUDF.UDF by hand and reports Excel's bitness
' through IsOfficex64.
er:
        PR("无法加载函数模块!" & Err.Description)
        MSGTT("无法加载函数模块!" & Err.Description & vbCrLf & vbCrLf & _
              "请打开Excel加载项 》 自动化 》选择FormulaUDF.UDF 》 点击确定" & vbCrLf & vbCrLf & _
              "系统信息：Excel位数" & IIf(IsOfficex64, "64", "32"), MsgBoxStyle.OkOnly, "公式向导")
        Return False
    End Function

    Sub CallFun()
        On Error Resume Next

    End Sub

    Sub InitCom_Fun2()
        On Error Resume Next
        ' Creates the FormulaUDF.UDF COM object straight from its ProgID; with Resume Next, any
        ' error text is left on the status bar instead of raised.
        Dim ty As Type = Type.GetTypeFromProgID("FormulaUDF.UDF")
        Activator.CreateInstance(ty)

        xlApp.StatusBar = Err.Description
    End Sub

    Private Function IsOfficex64() As Boolean
        On Error Resume Next
        Dim ret As Boolean = False
        ' The result rests only on whether character 20 of ProductCode equals "1"; an error, such
        ' as a code too short for that index, leaves ret as False.
        If String.Equals("1", xlApp.ProductCode.Substring(20, 1), StringComparison.InvariantCulture) Then
            ret = True
        End If
        Return ret
    End Function
End Module
End Namespace
