' Shared helpers move cell data between Excel ranges and 1-based Object(,) arrays, trim ranges
' down to their non-blank extent, find workbooks and sheets by name, and probe the Excel install.
' Reads and writes use the bulk Value or Formula property in one call, with a single-cell branch
' because one cell yields a scalar rather than an array. GetTarUsedRange combines GetMinRow,
' GetMinCol, GetMaxRow and GetMaxCol, which binary-search slices of rows or columns and test each
' slice with the private isBlankRange. Many methods use On Error Resume Next, so a failing COM
' call moves on to the next statement instead of raising. Methods that touch the running
' application go through the shared xlApp object.
Option Explicit On

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Namespace FormulaGuide
Public Class ExcelHelper

    '从range中读取数据{速度快}
    '   range:    单个单元格或者多个
    '   data:    赋值问题
    Public Shared Function ReadRange(ByVal rng As Range, ByRef data As Object(,)) As Boolean

        If rng Is Nothing Then Return False

        ' One cell's Value is a scalar, so ReDim data(1, 1) makes a 0..1 by 0..1 array and stores
        ' the value at (1, 1). This matches the 1-based indexes Excel uses when it returns an
        ' array for several cells.
        If rng.Cells.Count = 1 Then
            ReDim data(1, 1)
            data(1, 1) = rng.Cells(1, 1).value
        ElseIf rng.Cells.Count > 1 Then
            ' For several cells Value comes back as a 1-based 2-D array, for example A1:B3 gives
            ' indexes (1..3, 1..2).
            data = rng.Value '非常快
        End If

        Return True

    End Function

    '赋值到一个range中
    '   tar:    单个单元格，或者多个单元格  e.g.推荐先选择连同的一个区域(range(a1:b4))，再赋值
    '   data:   数据
    '   rows:   一共多少行
    '   cols:   一共多少列
    Public Shared Function WriteRange(ByVal tar As Range, ByRef data As Object(,), ByVal rows As Long, ByVal cols As Long) As Boolean

        If tar Is Nothing Or data Is Nothing Then Return False

        ' The product rows * cols picks the path. A product of 1 writes only data(1, 1), a larger
        ' product writes the whole block, and zero or a negative product writes nothing but still
        ' returns True.
        If rows * cols = 1 Then
            ' The bounds check makes sure index 1 exists in both dimensions, so a 0-based Dim x(0,
            ' 0) array writes nothing.
            If UBound(data, 1) >= 1 And UBound(data, 2) >= 1 Then
                tar.Cells(1, 1).value = data(1, 1)
            End If

        ElseIf rows * cols > 1 Then
            ' The block size comes from rows and cols, not from data, so they need to match the
            ' array's 1-based bounds. The block starts at tar's top-left cell whatever tar's own
            ' size is.
            tar.Cells(1, 1).Resize(rows, cols).value = data
        End If

        Return True

    End Function

    '从range中读取数据{速度快}
    '   range:    单个单元格或者多个
    '   data:    赋值问题 
    Public Shared Function ReadRangeFormula(ByVal rng As Range, ByRef data As Object(,)) As Boolean

        If rng Is Nothing Then Return False

        If rng.Cells.Count = 1 Then
            ReDim data(1, 1)
            ' Formula returns formula text such as "=SUM(A1:A3)" for formula cells and the entered
            ' constant for other cells, so a read and write round trip keeps the formulas.
            data(1, 1) = rng.Cells(1, 1).Formula
        ElseIf rng.Cells.Count > 1 Then
            data = rng.Formula '非常快
        End If

        Return True

    End Function

    '赋值到一个range中
    '   tar:    单个单元格，或者多个单元格  e.g.推荐先选择连同的一个区域(range(a1:b4))，再赋值
    '   data:   数据
    '   rows:   一共多少行
    '   cols:   一共多少列
    Public Shared Function WriteRangeFormula(ByVal tar As Range, ByRef data As Object(,), ByVal rows As Long, ByVal cols As Long) As Boolean

        If tar Is Nothing Or data Is Nothing Then Return False

        If rows * cols = 1 Then
            If UBound(data, 1) >= 1 And UBound(data, 2) >= 1 Then
                ' Assigning through Formula turns text that begins with "=" into a live formula
                ' instead of a literal string.
                tar.Cells(1, 1).Formula = data(1, 1)
            End If

        ElseIf rows * cols > 1 Then
            tar.Cells(1, 1).Resize(rows, cols).Formula = data
        End If

        Return True

    End Function


    '检测r有多少个cells（合并单元格在excel统计时只算了第一个cells）
    Public Shared Function IsTooManyCells(ByVal r As Range) As Boolean
        On Error Resume Next
        ' Nothing is reported as too many, so callers treat it as unusable.
        If r Is Nothing Then Return True
        ' A count that overflows, as on a whole sheet, raises; Resume Next then goes on to Return True.
        If r.Cells.Count >= 65530 Then
            ' The limit is 65530 cells, so for example A1:Z3000 (78000 cells) returns True.
            Return True
        Else
            Return False
        End If
    End Function

    '获取选区并过滤超过用的范围   trimToUsedRange
    Public Shared Function GetSelectionValid() As Range
        Dim sel As Range = xlApp.Selection
        If sel Is Nothing Then Return Nothing

        Dim ws As Worksheet = sel.Worksheet
        ' Intersecting with UsedRange cuts a whole-column or whole-sheet selection down to the
        ' area that holds data. The result is Nothing when the selection lies wholly outside the
        ' used area.
        sel = xlApp.Intersect(ws.UsedRange, sel)
        If sel Is Nothing Then Return Nothing

        Return sel
    End Function

    '获取去掉第一行的range
    Public Shared Function GetWithoutFirstRow(ByVal rng As Range) As Range
        On Error Resume Next
        If rng Is Nothing Then Return Nothing
        ' Only the first area of a multi-area range is used.
        If rng.Areas.Count > 1 Then rng = rng.Areas(1)
        If rng.Rows.Count = 1 Then Return Nothing

        ' Cells are addressed relative to rng, so B2:D5 becomes B3:D5.
        Return rng.Worksheet.Range(rng.Cells(2, 1), rng.Cells(rng.Rows.Count, rng.Columns.Count))
    End Function

    '获取去掉第一列的range
    Public Shared Function GetWithoutFirstCol(ByVal rng As Range) As Range
        On Error Resume Next
        If rng Is Nothing Then Return Nothing
        If rng.Areas.Count > 1 Then rng = rng.Areas(1)
        If rng.Columns.Count = 1 Then Return Nothing

        ' Cells are addressed relative to rng, so B2:D5 becomes C2:D5.
        Return rng.Worksheet.Range(rng.Cells(1, 2), rng.Cells(rng.Rows.Count, rng.Columns.Count))
    End Function

    '将r中的列信息获取到并返回
    Public Shared Function GetRangeColStr(ByVal r As Range) As String
        On Error Resume Next
        Dim colStr As String = ""
        If r Is Nothing Then Return colStr

        colStr = r.Address.Replace("$", "")
        ' Removing "$" and then every run of digits leaves only column letters. For example
        ' "$B$2:$D$5" becomes "B:D" and "A1,C3" becomes "A,C".
        colStr = Regex.Replace(colStr, "[0-9]+", "")
        Return colStr

    End Function

    '获取某个cell下面一定列数的cells中最大行数，并返回最后一行的可能空行
    '   startCell:  起始的cell
    '   cols:       需要检测的列个数
    '   r:          返回的range
    Public Shared Function GetLastBlankRow(ByVal startCell As Range, ByVal cols As Integer, ByRef r As Range) As Boolean
        On Error Resume Next
        If startCell Is Nothing Then Return False
        If cols < 0 Then Return False

        Dim totalRows As Long = startCell.Worksheet.Rows.Count
        If Not startCell.Column + cols < totalRows Then Return False

        r = Nothing
        Dim maxRow As Long = 1
        Dim c As Long
        Dim curRow As Long
        For c = 1 To cols
            ' End(xlUp) from the sheet's last row finds the lowest filled cell in each column, and
            ' +1 gives the first empty row below it. Columns filled down to rows 10 and 14 give
            ' maxRow 15.
            curRow = startCell.Worksheet.Cells(totalRows, startCell.Column + c - 1).End(XlDirection.xlUp).Row + 1
            If curRow > maxRow Then maxRow = curRow
        Next

        ' The result is kept at or below startCell's row. With cols = 0 the loop does not run,
        ' maxRow stays 1, and r becomes startCell itself.
        If maxRow < startCell.Row Then maxRow = startCell.Row
        r = startCell.Worksheet.Cells(maxRow, startCell.Column)

        Return True
    End Function

    '获取指定workbooks下面的worksheets
    '   wbName: 指定workboos/sheets对象，需要workbooks名称
    '   wsName: 指定workboos/sheets对象，需要worksheets名称
    Public Shared Function GetTargetWs(ByVal wbName As String, ByVal wsName As String) As Worksheet
        ' Any COM error jumps to L1 and returns Nothing.
        On Error GoTo L1
        Dim wb As Workbook = Nothing
        Dim ws As Worksheet = Nothing
        Comm.PR("GetTargetWs")

        Dim bExist As Boolean = False

        '获取匹配的workbooks
        Dim wbIt As Object
        For Each wbIt In xlApp.Workbooks
            ' Workbook names are matched with plain =, unlike GetWs, which lowercases both sides.
            If wbIt.name = wbName Then
                wb = wbIt
                bExist = True
                Exit For
            End If
        Next

        ' Exit Function returns the function's default value, Nothing, when no workbook matches.
        If bExist = False Then Exit Function
        bExist = False

        '获取匹配的workbooks下面的worksheets
        Dim wsIt As Object
        For Each wsIt In wb.Worksheets
            If wsIt.name = wsName Then
                ws = wsIt
                bExist = True
                Exit For
            End If
        Next

        If bExist = False Then Exit Function

        Return ws

L1:
        Return Nothing
    End Function

    '检查是否安装EXCEL
    Public Shared Function isExcelInstalled() As Boolean
        '返回null是没有
        Dim excelType As Type = Type.GetTypeFromProgID("Excel.Application")
        Return Not (excelType Is Nothing)
    End Function
   
    '通过注册表查看excel版本
    Public Shared Function GetExcelVersion_ByRegister2() As Double
        On Error Resume Next
        ' The candidates are checked in ascending order and each hit overwrites version. The
        ' result is therefore the highest listed version whose InstallRoot folder holds Excel.exe,
        ' or 0 if none does.
        Dim versionLists() As String = {"11.0", "12.0", "14.0", "15.0"}
        Dim version As Double = 0
        Dim I As Integer
        Dim key As RegistryKey

        For I = 0 To UBound(versionLists)
            key = Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\Office\\" & versionLists(I) & "\\Excel\\InstallRoot\\")
            Dim exeExcel As String
            If key IsNot Nothing Then
                ' Path is joined straight to "Excel.exe", so it must end with a separator. If the
                ' value is missing, ToString raises, Resume Next skips ahead, and that version is
                ' not recorded.
                exeExcel = key.GetValue("Path").ToString()
                If System.IO.File.Exists(exeExcel & "Excel.exe") Then
                    version = Convert.ToDouble(versionLists(I))
                End If
                key.Close()
            End If
        Next
        Return version
    End Function

    '通过xlapp查看excel版本
    Public Shared Function GetExcelVersion_ByApp() As Double
        Dim curVersion As Double = 0
        Try
            ' xlApp.Version is a string such as "15.0". Any failure, including a missing
            ' application object, yields 0.
            curVersion = Convert.ToDouble(xlApp.Version)
        Catch ex As Exception
            curVersion = 0
        End Try
        Return curVersion
    End Function

    '判断是excel文件
    Public Shared Function IsExcelFile(ByVal filePath As String) As Boolean
        On Error Resume Next
        If filePath Is Nothing Then Return False

        ' GetExtension includes the dot and ToLower makes the match case-insensitive. A path with
        ' no extension gives an empty string and returns False.
        Dim extention As String = IO.Path.GetExtension(filePath).ToLower()
        ' Only these three extensions are accepted, so for example .xlsb or .csv returns False.
        If extention = ".xls" Or extention = ".xlsx" Or extention = ".xlsm" Then
            Return True
        End If

        Return False
    End Function

    '所给range是否是合并单元格的的第一个(xlApp中并不存在的方法，只是返回合并单元格第一个单元格的地址)
    Public Shared Function isMergeCellsFirst(ByVal cell As Range) As Boolean
        On Error Resume Next
        With cell
            If .MergeCells Then
                ' Returns True only when the cell is the top-left cell of its merge area. Unmerged
                ' cells return False.
                If .MergeArea.Cells(1, 1).Address = .Address Then
                    Return True
                End If
            Else
                Return False
            End If
        End With
        Return False
    End Function

    '所给range是否是合并单元格中非第一个的单元格
    Public Shared Function isMergeCellsMid(ByVal cell As Range) As Boolean
        On Error Resume Next
        With cell
            If .MergeCells Then
                ' Returns True for any cell of a merge except the top-left one, for example B1 in
                ' a merged A1:C1.
                If .MergeArea.Cells(1, 1).Address = .Address Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        End With
    End Function

    '获取sheet
    Public Shared Function GetWs(ByVal wb As Workbook, ByVal wsName As String) As Worksheet
        On Error Resume Next
        Dim ws As Worksheet
        For Each ws In wb.Worksheets
            ' The sheet name match ignores case and the first match wins.
            If ws.Name.ToLower = wsName.ToLower Then
                Return ws
            End If
        Next
        Return Nothing
    End Function


    Public Shared Function InputBoxRange(ByVal curForm As Windows.Forms.Form, Optional ByVal Prompt As String = "", Optional ByVal Title As String = "", Optional ByVal DefaultTxt As String = "", Optional ByVal Type As Integer = 8) As Range
        On Error Resume Next
        ' The calling form is minimized so the user can pick cells on the sheet while Excel's
        ' input box is open, and it is restored afterwards.
        If curForm IsNot Nothing Then curForm.WindowState = Windows.Forms.FormWindowState.Minimized
        ' Type 8 asks Application.InputBox for a range. On cancel the result is not a Range, the
        ' assignment raises, Resume Next continues, and r stays Nothing.
        Dim r As Range = xlApp.InputBox(Prompt, Title, DefaultTxt, , , , , Type)
        If curForm IsNot Nothing Then curForm.WindowState = Windows.Forms.FormWindowState.Normal
        Return r
    End Function

    '获取行列真实最大range
    Public Shared Function GetRowColUsedRange(ByVal all As Range) As Range
        On Error Resume Next
        If all Is Nothing Then Return Nothing

        Dim rngTmpEnd As Object
        Dim rngTmpStart As Object = all.Cells(1, 1)
        Dim r As Range

        ' A single blank cell has nothing to trim to, so the function returns Nothing.
        If all.Cells.Count = 1 And Trim(rngTmpStart.value) = String.Empty Then Return Nothing
        rngTmpEnd = all.Cells(all.Rows.Count, all.Columns.Count)
        ' A range one row high is trimmed sideways. A blank start jumps right to the next filled
        ' cell and a blank end jumps left, so A1:F1 with data only in C1:D1 becomes C1:D1.
        If all.EntireRow.Count = 1 Then
            If Trim(rngTmpStart.value) = String.Empty Then
                r = rngTmpStart.end(XlDirection.xlToRight)
                ' If the jump lands past the original end, the whole row segment is blank.
                If r.Column > rngTmpEnd.Column Then Return Nothing
                rngTmpStart = r
            End If
            If Trim(rngTmpEnd.value) = String.Empty Then rngTmpEnd = rngTmpEnd.end(XlDirection.xlToLeft)
        End If

        ' A range one column wide is trimmed the same way, using xlDown and xlUp.
        If all.EntireColumn.Count = 1 Then
            If Trim(rngTmpStart.value) = String.Empty Then
                r = rngTmpStart.end(XlDirection.xlDown)
                If r.Row > rngTmpEnd.Row Then Return Nothing
                rngTmpStart = r
            End If
            If Trim(rngTmpEnd.value) = String.Empty Then rngTmpEnd = rngTmpEnd.end(XlDirection.xlUp)
        End If

        ' A range that spans several rows and several columns skips both blocks and comes back
        ' unchanged.
        Return all.Worksheet.Range(rngTmpStart, rngTmpEnd)

    End Function

    '重新获取使用过的range
    Public Shared Function GetTarUsedRange(ByVal tar As Range) As Range
        On Error Resume Next
        If tar Is Nothing Then Return Nothing

        Dim RowEnd As Integer
        Dim ColEnd As Integer
        Dim tarRange As Range = Nothing
        ' The indexes are relative to tar, so tar.Cells(RowStart, ColStart) is measured from tar's
        ' top-left cell and not from A1.
        RowEnd = GetMaxRow(tar)
        ColEnd = GetMaxCol(tar)

        If RowEnd = 1 And ColEnd = 1 Then
            tarRange = tar.Cells(1, 1)
        Else
            Dim RowStart As Integer = GetMinRow(tar)
            Dim ColStart As Integer = GetMinCol(tar)
            tarRange = tar.Worksheet.Range(tar.Cells(RowStart, ColStart), tar.Cells(RowEnd, ColEnd))
        End If

        Return tarRange
    End Function

    ''' <summary>
    ''' Binary search for the first non-blank row. If rows firstRow..curRow are blank, the answer
    ''' lies below curRow; otherwise the upper bound shrinks to curRow. With 10 rows and data first
    ''' in row 7, the bounds go 1-10, 6-10, 6-8, 6-7, then the scan of rows 6 and 7 returns 7.
    ''' </summary>
    Public Shared Function GetMinRow(ByVal rng As Range) As Integer
        On Error Resume Next
        If rng Is Nothing Or rng.Rows.Count = 1 Then Return 1
        Dim total_rows As Integer = rng.Rows.Count
        Dim firstRow As Integer = 1
        Dim curRow As Integer = 1
        Dim lastRow As Integer = 1
        Dim tmpRange As Range

        Do While firstRow + 1 < total_rows
            curRow = Math.Floor((firstRow + total_rows) / 2)
            tmpRange = rng.Worksheet.Range(rng.Rows(firstRow), rng.Rows(curRow))
            If isBlankRange(tmpRange) Then
                firstRow = curRow + 1
            Else
                total_rows = curRow
            End If
        Loop

        If firstRow < total_rows Then
            Dim I As Integer
            For I = firstRow To total_rows
                ' The linear scan settles the last two or so candidates that the halving loop
                ' leaves open.
                If Not isBlankRange(rng.Rows(I)) Then Return I
            Next
            lastRow = total_rows + 1
        Else
            lastRow = firstRow
        End If

        Return firstRow
    End Function

    ''' <summary>
    ''' Same search as GetMinRow over columns. It returns the first column found, or firstCol when
    ''' the bounds meet, or one past the bound when the scan finds only blanks.
    ''' </summary>
    Public Shared Function GetMinCol(ByVal rng As Range) As Integer
        On Error Resume Next
        If rng Is Nothing Or rng.Columns.Count = 1 Then Return 1
        Dim total_cols As Integer = rng.Columns.Count
        Dim firstCol As Integer = 1
        Dim curCol As Integer = 1
        Dim lastCol As Integer = 1
        Dim tmpRange As Range

        Do While firstCol + 1 < total_cols
            curCol = Math.Floor((firstCol + total_cols) / 2)
            tmpRange = rng.Worksheet.Range(rng.Columns(firstCol), rng.Columns(curCol))
            If isBlankRange(tmpRange) Then
                firstCol = curCol + 1
            Else
                total_cols = curCol
            End If
        Loop

        If firstCol < total_cols Then
            Dim I As Integer
            For I = firstCol To total_cols
                If Not isBlankRange(rng.Columns(I)) Then Return I
            Next
            lastCol = total_cols + 1
        Else
            lastCol = firstCol
        End If

        Return lastCol
    End Function

    ''' <summary>
    ''' Binary search for the last non-blank row. If rows curRow..end are blank, the bound drops to
    ''' curRow - 1; otherwise firstRow moves up to curRow. With 10 rows and data last in row 4, the
    ''' bounds go 1-10, 1-4, 2-4, 3-4, then the downward scan returns 4.
    ''' </summary>
    Public Shared Function GetMaxRow(ByVal rng As Range) As Integer
        On Error Resume Next
        If rng Is Nothing Or rng.Rows.Count = 1 Then Return 1
        Dim total_rows As Integer = rng.Rows.Count
        Dim firstRow As Integer = 1
        Dim curRow As Integer = 1
        Dim lastRow As Integer = total_rows
        Dim tmpRange As Range

        Do While firstRow + 1 < total_rows
            curRow = Math.Floor((firstRow + total_rows) / 2)
            tmpRange = rng.Worksheet.Range(rng.Rows(curRow), rng.Rows(total_rows))
            If isBlankRange(tmpRange) Then
                total_rows = curRow - 1
            Else
                firstRow = curRow
            End If
        Loop

        If firstRow < total_rows Then
            Dim I As Integer
            For I = total_rows To firstRow Step -1
                If Not isBlankRange(rng.Rows(I)) Then Return I
            Next
            ' If every scanned row is blank, the lower bound is returned.
            lastRow = firstRow
        Else
            lastRow = total_rows
        End If

        Return lastRow
    End Function

    ''' <summary>
    ''' Mirrors GetMaxRow over columns, testing column blocks from curCol to the current right
    ''' bound.
    ''' </summary>
    Public Shared Function GetMaxCol(ByVal rng As Range) As Integer
        On Error Resume Next
        If rng Is Nothing Or rng.Columns.Count = 1 Then Return 1
        Dim total_cols As Integer = rng.Columns.Count
        Dim firstCol As Integer = 1
        Dim curCol As Integer = 1
        Dim lastCol As Integer = total_cols
        Dim tmpRange As Range

        Do While firstCol + 1 < total_cols
            curCol = Math.Floor((firstCol + total_cols) / 2)
            tmpRange = rng.Worksheet.Range(rng.Columns(curCol), rng.Columns(total_cols))
            If isBlankRange(tmpRange) Then
                total_cols = curCol - 1
            Else
                firstCol = curCol
            End If
        Loop

        If firstCol < total_cols Then
            Dim I As Integer
            For I = total_cols To firstCol Step -1
                If Not isBlankRange(rng.Columns(I)) Then Return I
            Next
            lastCol = firstCol
        Else
            lastCol = total_cols
        End If

        Return lastCol
    End Function

    Private Shared Function isBlankRange(ByVal tar As Range) As Boolean
        Try
            ' CountA counts every non-empty cell, including formulas that show an empty string.
            If tar.Application.WorksheetFunction.CountA(tar) > 0 Then Return False
            ' A slice with no values counts as blank only when MergeCells is False, so empty
            ' merged blocks keep the searches from trimming them away.
            If tar.MergeCells = False Then Return True
            Return False
        Catch ex As Exception
            ' A COM failure counts as non-blank, so the searches keep that row or column instead
            ' of cutting it.
            Return False
        End Try
    End Function

    Public Shared Function IsFirstMergeCell(ByVal r As Range) As Boolean
        On Error Resume Next
        ' An unmerged cell's MergeArea is the cell itself, so here it returns True, whereas
        ' isMergeCellsFirst returns False for it.
        If r.MergeArea.Cells(1, 1).Address = r.Address Then
            Return True
        End If
        Return False
    End Function

End Class
End Namespace
