' Lists the worksheets of one Excel workbook in a checked list box and lets the user tick the
' sheets to act on. InitWb must be called first: it stores the workbook, builds the list through
' RefreshWsList and updates the count label. Menu and toolbar handlers tick or untick items by
' name, position, visibility or emptiness, then call refreshState, and most also call ShowMsg,
' whose note is hidden again by TimerState. Callers read the result through GetSelectedWsName or
' GetSelectedWs, and GetSelectedWs looks each ticked name up again in the stored workbook.
Imports Microsoft.Office.Interop

Namespace FormulaGuide
Partial Public Class SheetsSelectCur
    ''' <summary>
    ''' Stays Nothing until InitWb is called, and while it is Nothing RefreshWsList leaves the list
    ''' as it is.
    ''' </summary>
    Private mCurWb As Excel.Workbook = Nothing

    Private Sub SheetSelectCurrent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
    End Sub
    ''' <summary>
    ''' 设置当前文档
    ''' </summary>
    ''' <param name="curWb"></param>
    Public Sub InitWb(curWb As Excel.Workbook)
        On Error Resume Next
        ' The workbook is stored before the rebuild because RefreshWsList reads mCurWb, and the
        ' count is refreshed last because it is read from the rebuilt list.
        mCurWb = curWb
        RefreshWsList()
        refreshState()
    End Sub
    ''' <summary>
    '''  获取当前文档
    ''' </summary>
    ''' <returns></returns>
    Public Function GetWb() As Excel.Workbook
        Return mCurWb
    End Function
    ''' <summary>
    '''  获取已选中的表名
    ''' </summary>
    ''' <returns></returns>
    Public Function GetSelectedWsName() As List(Of String)
        On Error Resume Next
        ' Under On Error Resume Next, an error in the helper makes this function return Nothing
        ' instead of raising.
        Return ControlHelper.CheckedListBoxHelper.GetSelectedList(CkListBox1)
    End Function
    ''' <summary>
    ''' 获取已选中的表
    ''' </summary>
    ''' <returns></returns>
    Public Function GetSelectedWs() As List(Of Excel.Worksheet)
        On Error Resume Next
        Dim targetStr As List(Of String) = ControlHelper.CheckedListBoxHelper.GetSelectedList(CkListBox1)

        Dim ws As Excel.Worksheet = Nothing
        Dim tempWs As New List(Of Excel.Worksheet)
        ' Names for which GetWs returns Nothing are skipped, so the result can hold fewer sheets
        ' than there are ticked names.
        For Each str As String In targetStr
            ws = ExcelHelper.GetWs(Me.mCurWb, str)
            If ws IsNot Nothing Then
                tempWs.Add(ws)
            End If
        Next
        Return tempWs
    End Function
    ''' <summary>
    ''' 创建表List 根据过滤情况选中
    ''' </summary>
    Private Sub RefreshWsList()
        On Error Resume Next
        If mCurWb Is Nothing Then
            Exit Sub
        End If
        Dim filterStr As String = tbFilter.Text

        ' Clearing drops any ticks made by hand, so after each rebuild the ticks depend on the
        ' filter text alone.
        CkListBox1.Items.Clear()
        Dim bChecked As Boolean
        For Each ws As Excel.Worksheet In Me.mCurWb.Worksheets
            bChecked = True
            ' A blank filter ticks every sheet. The blank test trims the text but the match below
            ' does not, so a filter of " 1" only ticks names that contain the space as well.
            If (filterStr.Trim() <> "") Then
                ' A sheet is ticked when its name contains the filter text anywhere, so a filter
                ' of "1" ticks both "1" and "A10".
                If ws.Name.IndexOf(filterStr) >= 0 Then
                    bChecked = True
                Else
                    bChecked = False
                End If
            End If
            CkListBox1.Items.Add(ws.Name, bChecked)
        Next
    End Sub
    ''' <summary>
    ''' 刷新状态 已选中表个数
    ''' </summary>
    Private Sub refreshState()
        On Error Resume Next
        Dim nSelected As Integer = ControlHelper.CheckedListBoxHelper.GetSelectedList(Me.CkListBox1).Count
        ' The short text goes on the label and the fuller wording goes in its tooltip.
        Me.ToolStripLabel1.Text = "已选" & nSelected & " "
        Me.ToolStripLabel1.ToolTipText = "已选" & nSelected & "个表"
    End Sub

    ' A tick of the highlighted item changes no selection, so mouse and key releases refresh too.
    Private Sub CkListBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles CkListBox1.SelectedValueChanged, CkListBox1.MouseUp, CkListBox1.KeyUp
        refreshState()
    End Sub
    ''' <summary>
    ''' 全部 全选 个全不选
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        On Error Resume Next
        ' With an empty list nothing changes and no message is shown.
        If CkListBox1.Items.Count > 0 Then
            Dim nChecked As Integer = 0
            Dim nUnChecked As Integer = 0
            Dim i As Integer
            For i = 0 To CkListBox1.Items.Count - 1
                If Not Me.CkListBox1.GetItemChecked(i) Then
                    nUnChecked += 1
                Else
                    nChecked = nChecked + 1
                End If
            Next
            ' If every item is ticked, all are unticked; otherwise all are ticked. With 5 items
            ' and 2 ticked, nChecked is 2 and nUnChecked is 3, neither equals 5, so the last
            ' branch ticks all 5.
            If nChecked = CkListBox1.Items.Count Then
                ControlHelper.CheckedListBoxHelper.SelectAll(Me.CkListBox1, False)
                Me.ShowMsg("已全部不选中")
            ElseIf nUnChecked = CkListBox1.Items.Count Then
                ControlHelper.CheckedListBoxHelper.SelectAll(Me.CkListBox1, True)
                Me.ShowMsg("已全部选中")
            Else
                ControlHelper.CheckedListBoxHelper.SelectAll(Me.CkListBox1, True)
                Me.ShowMsg("已全部选中")
            End If
            refreshState()
        End If
    End Sub
    ''' <summary>
    ''' 筛选表名
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub 筛选表名ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 筛选表名ToolStripMenuItem1.Click
        On Error Resume Next
        Dim targetSheetName As String = InputBox("输入要勾选的表名：", "筛选表名")
        ' Cancelling the InputBox returns an empty string, so a cancel also ends here.
        If targetSheetName.Trim() = "" Then
            Exit Sub
        End If
        Dim i As Integer
        Dim nSheetName As String
        Dim nSelected As Integer = 0
        For i = 0 To CkListBox1.Items.Count - 1
            nSheetName = CkListBox1.Items.Item(i)
            ' Only names equal to the input as a whole are ticked. Ticks are only added here, so
            ' items ticked earlier stay ticked.
            If nSheetName = targetSheetName Then
                CkListBox1.SetItemChecked(i, True)
                nSelected += 1
            End If
        Next
        refreshState()
        Me.ShowMsg("已选中" & nSelected & "个符合条件的表")
    End Sub
    ''' <summary>
    ''' 筛选表序号
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub 筛选表序号ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 筛选表序号ToolStripMenuItem1.Click
        On Error Resume Next
        Dim targetSheetNo As String = InputBox("输入要勾选的表序号（从1开始）" & vbCrLf & vbCrLf & "可输入2  或者 2-4", "筛选表序号")
        If targetSheetNo.Trim() = "" Then
            Exit Sub
        End If
        If Not IsNumeric(targetSheetNo) Then
            ' Non-numeric input is kept only if it has a dash after the first character, so "-3"
            ' is rejected.
            If (targetSheetNo.IndexOf("-") <= 0) Then
                Exit Sub
            End If
        End If

        Dim startNo As Integer = 0
        Dim endNo As Integer = 0

        If targetSheetNo.IndexOf("-") > 0 Then
            ' "2-4" splits into start 2 and end 4, and "2-4-6" gives three parts and is rejected.
            Dim tempArr() As String = targetSheetNo.Split("-"c)
            If tempArr.Length <> 2 Then
                Exit Sub
            End If
            startNo = Convert.ToInt32(tempArr(0))
            endNo = Convert.ToInt32(tempArr(1))
        Else
            startNo = Convert.ToInt32(targetSheetNo)
            endNo = Convert.ToInt32(targetSheetNo)
        End If

        Dim i As Integer
        Dim nSelected As Integer = 0
        For i = 0 To CkListBox1.Items.Count - 1
            ' Positions start at 1, so "2-4" ticks list indexes 1 to 3. A reversed range such as
            ' "4-2" ticks nothing.
            If i + 1 >= startNo And i + 1 <= endNo Then
                CkListBox1.SetItemChecked(i, True)
                nSelected += 1
            End If
        Next
        refreshState()
        Me.ShowMsg("已选中" & nSelected & "个符合条件的表")
    End Sub
    ''' <summary>
    ''' 从指定表开始后续所有表 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub 筛选指定表及后续表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 筛选指定表及后续表ToolStripMenuItem.Click
        On Error Resume Next
        Dim targetSheetName As String = InputBox("输入要勾选的表名：" & vbCrLf & "（选中从此表开始的所有后续表）", "筛选指定表及后续所有表")
        If targetSheetName.Trim() = "" Then
            Exit Sub
        End If
        Dim i As Integer
        Dim nSheetName As String
        Dim nSelected As Integer = 0
        Dim indexTarget As Integer = -1
        For i = 0 To CkListBox1.Items.Count - 1
            nSheetName = CkListBox1.Items.Item(i)
            ' Once the name is found, indexTarget stays set, so that item and every item after it
            ' are ticked. Items before it keep their state, and a name that is not found ticks
            ' nothing.
            If nSheetName = targetSheetName Then
                indexTarget = i
            End If
            If Not indexTarget = -1 Then
                CkListBox1.SetItemChecked(i, True)
                nSelected += 1
            End If
        Next
        refreshState()
        Me.ShowMsg("已选中" & nSelected & "个符合条件的表")
    End Sub
    ''' <summary>
    ''' 包含隐藏表
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub 选中隐藏表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 选中隐藏表ToolStripMenuItem.Click
        On Error Resume Next
        Dim i As Integer

        Dim nSheetName As String
        Dim nSelected As Integer = 0
        Dim nWs As Excel.Worksheet
        For i = 0 To CkListBox1.Items.Count - 1
            nSheetName = CkListBox1.Items.Item(i)
            ' Each listed name is looked up in the workbook again to read its properties. Names
            ' for which GetWs returns Nothing are passed over.
            nWs = ExcelHelper.GetWs(Me.mCurWb, nSheetName)
            If nWs Is Nothing Then
                Continue For
            End If
            ' Any state other than xlSheetVisible counts as hidden, so both xlSheetHidden and
            ' xlSheetVeryHidden sheets are ticked.
            If Not nWs.Visible = Excel.XlSheetVisibility.xlSheetVisible Then
                CkListBox1.SetItemChecked(i, True)
                nSelected += 1
            End If
        Next
        refreshState()
        Me.ShowMsg("已选中" & nSelected & "个隐藏表")
    End Sub
    ''' <summary>
    ''' 不包含隐藏表
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub 不选中隐藏表ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 隐藏表ToolStripMenuItem1.Click
        On Error Resume Next
        Dim i As Integer
        Dim nSheetName As String
        Dim nSelected As Integer = 0
        Dim nWs As Excel.Worksheet
        For i = 0 To CkListBox1.Items.Count - 1
            nSheetName = CkListBox1.Items.Item(i)
            nWs = ExcelHelper.GetWs(Me.mCurWb, nSheetName)
            If nWs Is Nothing Then
                Continue For
            End If
            If Not nWs.Visible = Excel.XlSheetVisibility.xlSheetVisible Then
                CkListBox1.SetItemChecked(i, False)
                ' The count covers every hidden sheet found, including sheets that were already
                ' unticked.
                nSelected += 1
            End If
        Next
        refreshState()
        Me.ShowMsg("已取消选中" & nSelected & "个隐藏表")
    End Sub
    ''' <summary>
    '''  包含空白表
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub 选中空白表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 选中空白表ToolStripMenuItem.Click
        On Error Resume Next
        Dim i As Integer
        Dim nSheetName As String
        Dim nSelected As Integer = 0
        Dim nWs As Excel.Worksheet
        For i = 0 To CkListBox1.Items.Count - 1
            nSheetName = CkListBox1.Items.Item(i)
            nWs = ExcelHelper.GetWs(Me.mCurWb, nSheetName)
            If nWs Is Nothing Then
                Continue For
            End If
            ' CountA counts the non-empty cells in the used range, so a sheet counts as blank when
            ' that count is 0.
            If GLB.xlApp.WorksheetFunction.CountA(nWs.UsedRange.Cells) = 0 Then
                CkListBox1.SetItemChecked(i, True)
                nSelected += 1
            End If
        Next
        refreshState()
        Me.ShowMsg("已选中" & nSelected & "个空白表")
    End Sub
    ''' <summary>
    ''' 不包含空白表
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub 不选中空白表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 包含空白表ToolStripMenuItem.Click
        On Error Resume Next
        Dim i As Integer
        Dim nSheetName As String
        Dim nSelected As Integer = 0
        Dim nWs As Excel.Worksheet
        For i = 0 To CkListBox1.Items.Count - 1
            nSheetName = CkListBox1.Items.Item(i)
            nWs = ExcelHelper.GetWs(Me.mCurWb, nSheetName)
            If nWs Is Nothing Then
                Continue For
            End If
            ' The test matches the one that ticks blank sheets, but here those items are unticked.
            If GLB.xlApp.WorksheetFunction.CountA(nWs.UsedRange.Cells) = 0 Then
                CkListBox1.SetItemChecked(i, False)
                ' As with hidden sheets, blank sheets that were already unticked are counted too.
                nSelected += 1
            End If
        Next
        refreshState()
        Me.ShowMsg("已取消选中" & nSelected & "个空白表")
    End Sub

    Private Sub tbFilter_TextChanged(sender As Object, e As EventArgs) Handles tbFilter.TextChanged
        On Error Resume Next
        ' Any change to the filter text rebuilds the list, which replaces the current ticks with
        ' ones derived from the filter.
        RefreshWsList()
        refreshState()
    End Sub

    Private Sub 全选ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全选ToolStripMenuItem.Click
        ' Unlike the toolbar toggle, the menu items for ticking all, unticking all and inverting
        ' show no message.
        ControlHelper.CheckedListBoxHelper.SelectAll(Me.CkListBox1, True)
        refreshState()
    End Sub

    Private Sub 全不选ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全不选ToolStripMenuItem.Click
        ControlHelper.CheckedListBoxHelper.SelectAll(Me.CkListBox1, False)
        refreshState()
    End Sub

    Private Sub 反选ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 反选ToolStripMenuItem.Click
        ControlHelper.CheckedListBoxHelper.SelectOther(Me.CkListBox1)
        refreshState()
    End Sub
    ''' <summary>
    ''' 提示信息
    ''' </summary>
    ''' <param name="msg"></param>
    ''' <remarks></remarks>
    Private Sub ShowMsg(ByVal msg As String)
        On Error Resume Next
        ' Places the note inside the bottom-left corner of the list, 2 pixels in from each edge.
        lblMsg.Location = New Point(CkListBox1.Location.X + 2, CkListBox1.Location.Y + CkListBox1.Height - lblMsg.Height - 2)
        lblMsg.Text = msg
        lblMsg.Visible = True
        ' An interval of 2400 ms keeps the note visible for about 2.4 seconds before the Tick
        ' handler hides it.
        TimerState.Interval = 2400
        TimerState.Start()
    End Sub
    ''' <summary>
    ''' 清除提示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TimerState_Tick(sender As Object, e As EventArgs) Handles TimerState.Tick
        On Error Resume Next
        ' Stopping the timer first makes each ShowMsg call hide the note once, with no further
        ' ticks until the next message starts the timer again.
        TimerState.Stop()
        lblMsg.Visible = False
    End Sub
End Class
End Namespace
