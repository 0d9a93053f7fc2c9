' Takes one undo snapshot before an Excel operation and hooks it into Excel's Undo command so the
' operation can be reverted. A snapshot is a copy of the whole workbook file, the cell formulas
' held in memory, the cell formats pasted into the first sheet of a separate add-in workbook, or
' both formulas and formats. Module fields hold only the latest snapshot (workbook name and path,
' sheet name, range address, kind, success flag), and each Backup_* call overwrites them. The
' expected order is Backup_Init, then one Backup_* call, then Backup_DoOK to register the add-in
' macro with OnUndo. When undo_proc runs, it picks the restore routine that matches the snapshot
' kind.
Imports System.Runtime.InteropServices
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Module Backup_Sheet

    ''' <summary>
    ''' Chooses the restore routine in undo_proc: File restores a saved copy of the workbook,
    ''' RngValue restores formulas only, RngFmt restores formats only, and Rng restores both.
    ''' </summary>
    Enum BakType
        File
        RngValue
        RngFmt
        Rng
    End Enum

    ''' <summary>
    ''' Identify the target of the latest snapshot. The undo routines match open workbooks on both
    ''' name and path, so a workbook renamed or moved after the backup is not found and the undo
    ''' does nothing.
    ''' </summary>
    Dim m_CurFileName As String '当前文件名
    Dim m_CurFilePath As String '当前文件目录
    Dim m_CurWsName As String '当前表名
    Dim m_BakType As BakType = BakType.File '备份类型
    ''' <summary>
    ''' Each backup sets this False first and True only on success, so a failed backup leaves
    ''' nothing to restore instead of restoring data from an earlier backup.
    ''' </summary>
    Dim m_bBakSaved As Boolean '数据已备份

    Dim m_SavedPath As String '备份所保存的全路径
    Dim m_RangeAddr As String '已保存的区域
    ''' <summary>
    ''' For a multi-cell range the formulas go into the 2-D array; for a single cell they go into
    ''' the scalar. m_RangeCount tells the restore code which one to read.
    ''' </summary>
    Dim m_RangeValueArr(,) As Object = Nothing '已保存的数组值
    Dim m_RangeValue As Object = Nothing '已保存的值
    Dim m_RangeCount As Long '已保存的个数

    ''' <summary>
    ''' The undo workbook is opened once and reused; both this flag and the workbook reference are
    ''' checked before it is opened again.
    ''' </summary>
    Dim m_bLoadedUndoFile As Boolean = False '已载入撤销保存文件
    Dim m_UndoFile As Excel.Workbook = Nothing '撤销的文件指针
    Const xlaFile As String = "FormulaGuide_Undo.xlam"
    ''' <summary>
    ''' Given to Application.OnUndo in the form "workbook!macro", so Excel's Undo command runs that
    ''' macro inside the add-in workbook.
    ''' </summary>
    Const xlaFile_UndoCall As String = xlaFile & "!VelnoMex_UndoCall"
    Public g_EnableUndo As Boolean = False '允许撤销
    ''' <summary>
    ''' When False, an unsaved workbook is skipped silently and gets no file backup, instead of
    ''' prompting the user to save.
    ''' </summary>
    Dim m_isSaveTip As Boolean = True '是否提示保存

    ''' <summary>
    ''' Back_Fast stores the application settings below and Back_Reset puts them back. The flag
    ''' stops a second Back_Fast from overwriting the stored originals with values that are already
    ''' changed.
    ''' </summary>
    Dim m_bFastSaved As Boolean = False '已保存快速状态
    Dim m_screenUpdateState As Boolean
    Dim m_statusBarState As Boolean
    Dim m_calcState '保存计算状态
    Dim m_eventsState As Boolean '保存事件状态
    Dim m_displayPageBreakState As Boolean '保存分页符显示状态
    Dim m_displayAlert As Boolean
    ''' <summary>
    ''' Must run before any backup: g_EnableUndo starts False, and every Backup_* call returns False
    ''' until it is set. Clearing the load flag makes the next format backup reopen the undo
    ''' workbook.
    ''' </summary>
    Sub Backup_Init()
        m_bLoadedUndoFile = False
        g_EnableUndo = False
        g_EnableUndo = GetSetting_EnableUndo()
        m_isSaveTip = GetSetting_IsShowSaveTip()
    End Sub

    ''' <summary>
    ''' Returns the text after the last dot. Example: "Book1.xlsm" has its dot at 6 and length 10,
    ''' so Right(fn, 4) gives "xlsm". With no dot InStrRev is 0 and the whole name comes back.
    ''' "xlsx" is used only when the result is blank, e.g. a name that ends in a dot.
    ''' </summary>
    Private Function GetFileNameExt(ByVal fileName)
        On Error Resume Next
        Dim fn As String, ext = ""
        fn = fileName
        ext = Right(fn, Len(fn) - InStrRev(fn, "."))
        If ext.Trim().Length = 0 Then
            ext = "xlsx"
        End If
        GetFileNameExt = ext
    End Function


    '备份文件
    Function Backup_File(Optional CurWb As Excel.Workbook = Nothing) As Boolean
        ' Every failure path, including the user declining to save, ends at L1, which clears
        ' m_bBakSaved and returns False.
        On Error GoTo L1
        If g_EnableUndo = False Then Return False

        ' The sheet recorded is the workbook's active sheet, not necessarily the one being edited.
        If CurWb Is Nothing Then
            CurWb = xlApp.ActiveWorkbook
        End If
        Dim CurSht As Excel.Worksheet = CurWb.ActiveSheet
        m_bBakSaved = False

        ' A workbook that was never saved has no file on disk to overwrite on undo, so it must be
        ' saved now or left without a backup.
        If CurWb.Path = "" Then
            If m_isSaveTip = False Then
                GoTo L1
            End If

            Dim msb As New MyMsgBox
            If msb.ShowDlg("提示", "由于本工作簿未保存，此次操作结果将无法撤销。" & vbCrLf & vbCrLf & "是否马上保存？", "是", "否", "否(不再提示)") = DialogResult.OK Then
                ' m_Select follows the button order: 1 saves through a dialog, 2 skips, 3 skips
                ' and also stores "never ask again".
                Select Case msb.m_Select
                    Case 1
                        Dim dlg As New SaveFileDialog
                        Dim dlgPath As String = ""
                        dlg.Filter = "Excel2007 files(*.xlsx)|*.xlsx|Excel2003 files(*.xls)|*.xls|All files(*.*)|*.*"
                        If dlg.ShowDialog() = DialogResult.OK Then
                            dlgPath = dlg.FileName
                        End If
                        If dlgPath <> "" Then
                            ' After SaveAs the workbook has a path, so the backup continues below.
                            CurWb.SaveAs(dlgPath)
                        Else
                            GoTo L1
                        End If

                    Case 2
                        GoTo L1
                    Case 3
                        m_isSaveTip = False
                        SetSetting_IsShowSaveTip(False)
                        GoTo L1
                End Select
            Else
                GoTo L1
            End If
        End If
        Dim savedPath As String
        ' The backup file name is fixed, so each file backup replaces the previous one. The
        ' extension follows the workbook, e.g. a .xls workbook is copied to VelnoMex_Backup.xls.
        savedPath = IO.Path.Combine(AppPath, "Backup\VelnoMex_Backup." & GetFileNameExt(CurWb.Name))
        ' SaveCopyAs writes the current in-memory state without changing the workbook's own path
        ' or saved status.
        CurWb.SaveCopyAs(savedPath)

        m_CurFileName = CurWb.Name
        m_CurFilePath = CurWb.Path
        m_CurWsName = CurSht.Name
        m_SavedPath = savedPath
        m_BakType = BakType.File

        m_bBakSaved = True
        Return True
L1:
        On Error Resume Next
        m_bBakSaved = False

        Return False
    End Function
    ''' <summary>
    ''' Opens the add-in workbook from AppPath\Backup on first use and keeps it in m_UndoFile.
    ''' Returns False if it cannot be opened, which also stops any format backup or undo
    ''' registration.
    ''' </summary>
    Private Function OpenUndoFile() As Boolean
        On Error GoTo L1
        If m_bLoadedUndoFile = False Or m_UndoFile Is Nothing Then
            m_UndoFile = xlApp.Workbooks.Open(AppPath & "\Backup\FormulaGuide_Undo.xlam")
            '当前保存必须先保存，否则加载不了文件，第三方加载慢
            If m_UndoFile Is Nothing Then
                GoTo L1
            End If
            m_bLoadedUndoFile = True
        End If
        Return True
L1:

        Return False
    End Function

    ''' <summary>
    ''' Captures Formula rather than Value, so formulas come back as formulas and constants as
    ''' constants.
    ''' </summary>
    Function Backup_RngValue(CurRng As Excel.Range) As Boolean
        On Error GoTo L0
        If g_EnableUndo = False Then Return False

        If CurRng Is Nothing Then
            Return False
        End If

        Dim CurSht As Excel.Worksheet = CurRng.Worksheet
        Dim CurWb As Excel.Workbook = CurSht.Parent
        m_bBakSaved = False
        '----------
        m_RangeCount = CurRng.Cells.Count
        ' Example: $A$1:$B$2 has 4 cells, so Formula returns a 2×2 array; a single cell returns a
        ' scalar.
        If m_RangeCount > 1 Then
            m_RangeValueArr = CurRng.Formula
        Else
            m_RangeValue = CurRng.Cells(1, 1).Formula
        End If

        m_CurFileName = CurWb.Name
        m_CurFilePath = CurWb.Path
        m_CurWsName = CurSht.Name
        ' Address() gives an absolute address without a sheet name, e.g. "$A$1:$B$2". On undo it
        ' is applied to the recorded sheet name, and for format backups also to the undo
        ' workbook's first sheet.
        m_RangeAddr = CurRng.Address()
        m_BakType = BakType.RngValue

        m_bBakSaved = True
        Return True
L0:
        On Error Resume Next

        Comm.PR("bak err:" & Err.Description)


        m_bBakSaved = False

        Return False
    End Function
    ''' <summary>
    ''' Switches to manual calculation and turns off events and alerts so bulk writes and pastes do
    ''' not trigger recalculation, event handlers or prompts. The original values are stored first.
    ''' </summary>
    Private Sub Back_Fast()
        On Error Resume Next
        If m_bFastSaved Then Return

        With xlApp

            m_calcState = .Calculation
            m_eventsState = .EnableEvents
            m_displayAlert = .DisplayAlerts

            ' Manual calculation, so cell writes do not trigger recalculation.
            .Calculation = Excel.XlCalculation.xlCalculationManual
            .EnableEvents = False
            .DisplayAlerts = False


        End With
        m_bFastSaved = True
    End Sub
    ''' <summary>
    ''' Restores only what Back_Fast stored. Clearing the flag lets the next Back_Fast capture fresh
    ''' values.
    ''' </summary>
    Private Sub Back_Reset()
        On Error Resume Next
        If m_bFastSaved = False Then Return

        With xlApp
            .Calculation = m_calcState
            .EnableEvents = m_eventsState
            .DisplayAlerts = m_displayAlert

        End With

        m_bFastSaved = False
    End Sub

    ''' <summary>
    ''' Stores formats by pasting them into the same address on sheet 1 of the undo workbook, so
    ''' that sheet mirrors the layout of the target range.
    ''' </summary>
    Function Backup_RngFmt(CurRng As Excel.Range) As Boolean
        On Error GoTo L0
        If g_EnableUndo = False Then Return False

        If CurRng Is Nothing Then
            Return False
        End If

        Dim CurSht As Excel.Worksheet = CurRng.Worksheet
        Dim CurWb As Excel.Workbook = CurSht.Parent
        m_bBakSaved = False
        '----------
        '1.打开撤销文件：：撤销文件比较特殊，从第三方打开到信任目录后会有保护，并且要启用宏
        If OpenUndoFile() = False Then
            Return False
        End If

        Dim undoSht As Excel.Worksheet = m_UndoFile.Worksheets(1)
        Dim undoRng As Excel.Range = undoSht.Range(CurRng.Address)
        Back_Fast()
        ' Unmerging and clearing first stops merged cells or leftover formats from an earlier
        ' backup at that address from blocking the paste or mixing with it.
        undoRng.UnMerge()

        undoRng.Clear()
        CurRng.Copy()
        undoRng.PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
        ' Clears copy mode so the marching-ants border and clipboard state do not stay on the
        ' user's sheet.
        xlApp.CutCopyMode = False

        '2.更新状态
        m_CurFileName = CurWb.Name
        m_CurFilePath = CurWb.Path
        m_CurWsName = CurSht.Name
        m_RangeAddr = CurRng.Address()
        m_BakType = BakType.RngFmt

        m_bBakSaved = True
        ' Both the success path and the L0 error path call Back_Reset, so application settings
        ' come back either way.
        Back_Reset()

        Return True
L0:
        On Error Resume Next

        Comm.PR("bak err:" & Err.Description)
        Back_Reset()


        m_bBakSaved = False

        Return False
    End Function
    ''' <summary>
    ''' Combines the format paste of Backup_RngFmt with the formula capture of Backup_RngValue. It
    ''' changes only DisplayAlerts, so calculation and events stay as they were.
    ''' </summary>
    Function Backup_Rng(CurRng As Excel.Range) As Boolean
        On Error GoTo L0
        If g_EnableUndo = False Then Return False

        If CurRng Is Nothing Then
            Return False
        End If

        Dim CurSht As Excel.Worksheet = CurRng.Worksheet
        Dim CurWb As Excel.Workbook = CurSht.Parent
        m_bBakSaved = False
        '----------
        '1.打开撤销文件：：撤销文件比较特殊，从第三方打开到信任目录后会有保护，并且要启用宏
        If OpenUndoFile() = False Then
            Return False
        End If

        Dim undoSht As Excel.Worksheet = m_UndoFile.Worksheets(1)
        Dim undoRng As Excel.Range = undoSht.Range(CurRng.Address)
        xlApp.DisplayAlerts = False

        undoRng.UnMerge()

        undoRng.Clear()
        CurRng.Copy()
        undoRng.PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
        xlApp.CutCopyMode = False
        '2.更新值
        m_RangeCount = CurRng.Cells.Count
        If m_RangeCount > 1 Then
            m_RangeValueArr = CurRng.Formula
        Else
            m_RangeValue = CurRng.Cells(1, 1).Formula
        End If

        '2.更新状态
        m_CurFileName = CurWb.Name
        m_CurFilePath = CurWb.Path
        m_CurWsName = CurSht.Name
        m_RangeAddr = CurRng.Address()

        ' DisplayAlerts is set to True here and on the error path.
        xlApp.DisplayAlerts = True
        m_BakType = BakType.Rng
        m_bBakSaved = True

        Return True
L0:
        On Error Resume Next
        Comm.PR("bak err:" & Err.Description)
        xlApp.DisplayAlerts = True

        m_bBakSaved = False

        Return False
    End Function
    ''' <summary>
    ''' Registers the undo only after a successful backup. OnUndo sets the text shown in Excel's
    ''' Undo menu and the macro Excel runs when the user picks it. That macro lives in the undo
    ''' workbook, so the workbook is opened even for file backups.
    ''' </summary>
    Function Backup_DoOK(Optional info As String = "撤销上一步VBA") As Boolean
        On Error GoTo L0
        If g_EnableUndo = False Then Return False
        If m_bBakSaved = False Then Return False
        If OpenUndoFile() = False Then
            Return False
        End If
        xlApp.OnUndo(info, xlaFile_UndoCall)
        Return True
L0:
        Call Back_Reset()
        Return False
    End Function

    ''' <summary>
    ''' Calls the restore routine that matches the kind of the latest backup; with no successful
    ''' backup it does nothing.
    ''' </summary>
    Sub undo_proc()
        On Error Resume Next
        If m_bBakSaved = False Then
            Return
        End If
        If m_BakType = BakType.File Then
            undo_proc_File()
        ElseIf m_BakType = BakType.RngValue Then
            undo_proc_RngValue()
        ElseIf m_BakType = BakType.RngFmt Then
            undo_proc_RngFmt()
        ElseIf m_BakType = BakType.Rng Then
            undo_proc_Rng()
        Else
        End If
    End Sub
    '撤销加载文件
    Sub undo_proc_File()
        ' Replaces the workbook on disk with the backup copy and reopens it. Errors before the
        ' close go to L2, which exits without touching anything.
        On Error GoTo L2
        If m_bBakSaved = False Then
            Return
        End If
        '1.判断文件已打开
        Dim bIsOpen As Boolean
        Dim tWb As Excel.Workbook = Nothing
        Dim fWb As Excel.Workbook = Nothing
        Dim fullPath As String
        bIsOpen = False
        ' Both name and path must match, because two open workbooks can share a name if they come
        ' from different folders.
        For Each tWb In xlApp.Workbooks
            If tWb.Name = m_CurFileName And tWb.Path = m_CurFilePath Then
                fWb = tWb
                bIsOpen = True
                Exit For
            End If
        Next
        '无文件则退出撤销（当关闭文档时，也会有undo记录，避免此处的undo识别到否定命令）
        If bIsOpen = False Then
            Return
        End If

        '1.判断撤销文件存在
        If IO.File.Exists(m_SavedPath) = False Then
            Return
        End If

        '2.判断文件未被上锁
        On Error GoTo L2
        fullPath = fWb.FullName
        If IO.File.Exists(fullPath) = False Then
            Return
        End If

        '3.加载文件
        xlApp.ScreenUpdating = False

        On Error GoTo L1 '文件未关闭
        ' Close(False) discards unsaved changes. The workbook must be closed before its file can
        ' be overwritten. If the close fails, L1 only turns screen updating back on.
        fWb.Close(False)

        On Error GoTo L0
        ' Overwrites the workbook file with the backup; the backup copy stays in place.
        IO.File.Copy(m_SavedPath, fullPath, True)
        '先复制到副本，然后从拷贝上加载
        fWb = xlApp.Workbooks.Open(fullPath)
        If fWb Is Nothing Then
            GoTo L0
        Else
            xlApp.ScreenUpdating = True
        End If
        Exit Sub
' Reached if the copy or reopen fails. It opens the backup folder and tells the user where the
' backup is, then falls through to L1 to turn screen updating back on.
L0:
        On Error Resume Next
        System.Diagnostics.Process.Start("Explorer.exe", AppPath & "\Backup\")
        MSGTT("执行撤销发生严重错误。" & " 请手动还原备份的文件（上一次备份的文件）:" & m_SavedPath, MsgBoxStyle.OkOnly, "公式向导")
L1:
        On Error Resume Next
        xlApp.ScreenUpdating = True
L2:    '出错退出
    End Sub


    ''' <summary>
    ''' Writes the stored formulas back to the recorded address after finding the workbook, sheet
    ''' and range again. It returns quietly if any of them is gone.
    ''' </summary>
    Sub undo_proc_RngValue()
        On Error GoTo L1
        If m_bBakSaved = False Then
            Return
        End If
        '1.判断文件已打开
        Dim bIsOpen As Boolean
        Dim tWb As Excel.Workbook = Nothing, tWs As Excel.Worksheet = Nothing
        Dim ffWb As Excel.Workbook = Nothing, ffWs As Excel.Worksheet = Nothing
        Dim ffRng As Excel.Range = Nothing
        bIsOpen = False
        For Each tWb In xlApp.Workbooks
            If tWb.Name = m_CurFileName And tWb.Path = m_CurFilePath Then
                ffWb = tWb
                bIsOpen = True
                Exit For
            End If
        Next
        '无文件则退出撤销
        If bIsOpen = False Then
            Return
        End If

        '2.判断表存在
        For Each tWs In ffWb.Worksheets
            If tWs.Name = m_CurWsName Then
                ffWs = tWs
                bIsOpen = True
                Exit For
            End If
        Next
        '无表则退出撤销
        If bIsOpen = False Then
            Return
        End If
        '3.判断区域存在
        ffRng = ffWs.Range(m_RangeAddr)
        If ffRng Is Nothing Then
            Return
        End If
        ' Returns if neither an array nor a single formula was captured.
        If m_RangeValueArr Is Nothing And m_RangeValue Is Nothing Then
            Return
        End If
        '4.恢复区域值
        Back_Fast()
        On Error GoTo L0
        If m_RangeCount > 1 Then
            ' Resizes from the first cell to the range's rows × columns, so a 2×2 array from
            ' $A$1:$B$2 fills the same 2×2 block.
            ffRng.Cells(1, 1).Resize(ffRng.Rows.Count, ffRng.Columns.Count).Formula = m_RangeValueArr
        Else
            ffRng.Cells(1, 1).Formula = m_RangeValue
        End If
        Back_Reset()
        Return

L0:
        On Error Resume Next
        PR("撤销发生错误！错误描述：" & Err.Description)
        Back_Reset()
L1:    '出错退出
    End Sub
    ''' <summary>
    ''' Copies formats back from the same address on the undo workbook's first sheet. It relies on
    ''' m_UndoFile still being loaded from the backup and returns if it is not.
    ''' </summary>
    Sub undo_proc_RngFmt()
        On Error GoTo L1
        If m_bBakSaved = False Then
            Return
        End If
        '1.判断文件已打开
        Dim bIsOpen As Boolean
        Dim tWb As Excel.Workbook = Nothing, tWs As Excel.Worksheet = Nothing
        Dim ffWb As Excel.Workbook = Nothing, ffWs As Excel.Worksheet = Nothing
        Dim ffRng As Excel.Range = Nothing
        bIsOpen = False
        For Each tWb In xlApp.Workbooks
            If tWb.Name = m_CurFileName And tWb.Path = m_CurFilePath Then
                ffWb = tWb
                bIsOpen = True
                Exit For
            End If
        Next
        '无文件则退出撤销
        If bIsOpen = False Then
            Return
        End If

        '2.判断表存在
        For Each tWs In ffWb.Worksheets
            If tWs.Name = m_CurWsName Then
                ffWs = tWs
                bIsOpen = True
                Exit For
            End If
        Next
        '无表则退出撤销
        If bIsOpen = False Then
            Return
        End If
        '3.判断区域存在
        ffRng = ffWs.Range(m_RangeAddr)
        If ffRng Is Nothing Then
            Return
        End If
        '4.打开撤销文件

        If m_UndoFile Is Nothing Then
            Return
        End If

        '5.恢复区域格式
        Dim undoSht As Excel.Worksheet, undoRng As Excel.Range
        Back_Fast()
        On Error GoTo L0
        undoSht = m_UndoFile.Worksheets(1)
        undoRng = undoSht.Range(m_RangeAddr)

        ' Uses PasteSpecial with formats only, so the current values and formulas of the target
        ' are not changed.
        undoRng.Copy()
        ffRng.PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
        xlApp.CutCopyMode = False
        Back_Reset()
        Return

L0:
        On Error Resume Next
        PR("撤销发生错误！错误描述：" & Err.Description)
        Back_Reset()
L1:    '出错退出

    End Sub
    ''' <summary>
    ''' Restores formats from the undo workbook first, then writes the stored formulas, undoing both
    ''' parts that Backup_Rng captured.
    ''' </summary>
    Sub undo_proc_Rng()
        On Error GoTo L1
        If m_bBakSaved = False Then
            Return
        End If
        '1.判断文件已打开
        Dim bIsOpen As Boolean
        Dim tWb As Excel.Workbook = Nothing, tWs As Excel.Worksheet = Nothing
        Dim ffWb As Excel.Workbook = Nothing, ffWs As Excel.Worksheet = Nothing
        Dim ffRng As Excel.Range = Nothing
        bIsOpen = False
        For Each tWb In xlApp.Workbooks
            If tWb.Name = m_CurFileName And tWb.Path = m_CurFilePath Then
                ffWb = tWb
                bIsOpen = True
                Exit For
            End If
        Next
        '无文件则退出撤销
        If bIsOpen = False Then
            Return
        End If

        '2.判断表存在
        For Each tWs In ffWb.Worksheets
            If tWs.Name = m_CurWsName Then
                ffWs = tWs
                bIsOpen = True
                Exit For
            End If
        Next
        '无表则退出撤销
        If bIsOpen = False Then
            Return
        End If
        '3.判断区域存在
        ffRng = ffWs.Range(m_RangeAddr)
        If ffRng Is Nothing Then
            Return
        End If

        If m_RangeValueArr Is Nothing And m_RangeValue Is Nothing Then
            Return
        End If
        '4.打开撤销文件
        If m_UndoFile Is Nothing Then
            Return
        End If

        '5.恢复区域格式
        Dim undoSht As Excel.Worksheet, undoRng As Excel.Range
        Back_Fast()
        On Error GoTo L0
        undoSht = m_UndoFile.Worksheets(1)
        undoRng = undoSht.Range(m_RangeAddr)

        undoRng.Copy()
        ffRng.PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
        xlApp.CutCopyMode = False
        '5.恢复区域值
        If m_RangeCount > 1 Then
            ffRng.Cells(1, 1).Resize(ffRng.Rows.Count, ffRng.Columns.Count).Formula = m_RangeValueArr
        Else
            ffRng.Cells(1, 1).Formula = m_RangeValue
        End If
        Back_Reset()

        Return

L0:
        On Error Resume Next
        PR("撤销发生错误！错误描述：" & Err.Description)
        Back_Reset()
L1:    '出错退出

    End Sub

#Region "系统设置"
    ''' <summary>
    ''' An empty value or any read error gives True, so undo is on by default. Text that
    ''' Convert.ToBoolean cannot parse throws, is caught, and also gives True.
    ''' </summary>
    Public Function GetSetting_EnableUndo() As Boolean
        Try
            Dim v = RegistryHelper.GetValue("FormulaGuide", "MacroBox", "EnableUndo", "")
            If v = "" Then
                Return True
            Else
                Return Convert.ToBoolean(v)
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Stored as "True" or "False", the form Convert.ToBoolean reads back. Write errors are
    ''' ignored, so the setting may simply not persist.
    ''' </summary>
    Public Sub WriteSetting_EnableUndo(v As Boolean)
        Try
            RegistryHelper.SetValue("FormulaGuide", "MacroBox", "EnableUndo", v.ToString())
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same defaults as the undo setting: prompting is on unless the stored value parses as False.
    ''' </summary>
    Private Function GetSetting_IsShowSaveTip() As Boolean
        Try
            Dim v = RegistryHelper.GetValue("FormulaGuide", "IsShowSaveTip", "")
            If v = "" Then
                Return True
            Else
                Return Convert.ToBoolean(v)
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Stores the "don't ask again" choice from the save prompt; errors are ignored.
    ''' </summary>
    Private Sub SetSetting_IsShowSaveTip(v As Boolean)
        Try
            RegistryHelper.SetValue("FormulaGuide", "IsShowSaveTip", v.ToString())
        Catch ex As Exception
        End Try
    End Sub
#End Region


End Module
End Namespace
