' Helpers for checking Excel ranges through the shared application object GLB.xlApp. When a range
' or the current selection spans every row or every column of its sheet, the span is cut back to
' end at the last row or column of the sheet's used range. The cut range is selected and the user
' is asked through Comm.MSGTT with OK/Cancel; Cancel reselects the original range and returns
' Nothing. Other helpers test for whole-row/column spans, merged cells and hidden cells. Every
' method runs under On Error Resume Next, so a failing Excel call is skipped and does not raise.
Imports Microsoft.Office.Interop

Namespace FormulaGuide
Public Class RangeHelper
    ''' <summary>
    ''' Takes the application's current selection and applies the same whole-row/column handling as
    ''' GetValidRange_ResizeIfEntireRowCol.
    ''' </summary>
    Public Shared Function GetSelection_ResizeIfEntireRowCol() As Excel.Range
        On Error Resume Next
        Dim r As Excel.Range
        ' If the selection is not a Range, such as a shape, the cast fails and is skipped, so r
        ' stays Nothing and the method returns Nothing.
        r = GLB.xlApp.Selection
        If r Is Nothing Then
            Return Nothing
        End If

        Dim ws As Excel.Worksheet, rowsCount As Long, colsCount As Long, maxRow As Long, maxCol As Long
        ws = r.Worksheet
        rowsCount = r.Rows.Count
        colsCount = r.Columns.Count

        maxRow = ws.Rows.Count
        maxCol = ws.Columns.Count

        ' Selecting whole column B makes rowsCount equal the sheet's row count, so this branch is
        ' taken.
        If rowsCount >= maxRow Or colsCount >= maxCol Then
            Dim newR As Excel.Range = GetMaxAreaByUsedMaxRowCol(r)
            Dim sAddress As String = newR.Address(False, False)
            newR.Select()
            If Comm.MSGTT("不能选择整行或整列。" & vbCrLf & "将自动转为有效选区:" & sAddress & "，是否继续？", vbOKCancel, "公式向导") = MsgBoxResult.Ok Then  '2.2可能取消选择
                r = newR
            Else
                r.Select()
                Return Nothing
            End If
        End If
        Return r
    End Function

    ' 根据成员最大的行列获取有效的选择区域.若单元格只有与成员已使用最大的行列区域相交的区域才被选择. 
    '针对，用All选择替换Entire表述   2013-04-23
    Private Shared Function GetMaxAreaByUsedMaxRowCol(ByVal all As Excel.Range) As Excel.Range
        On Error Resume Next
        Dim ws As Excel.Worksheet, rowsCount As Long, colsCount As Long, maxRowCount As Long, maxColsCount As Long _
        , resultRange As Excel.Range, startRow As Long, startCol As Long, endRow As Long, endCol As Long _
        , i As Long, j As Long, maxR As Long, maxC As Long

        ws = all.Worksheet
        rowsCount = all.Rows.Count
        colsCount = all.Columns.Count

        maxRowCount = ws.Rows.Count
        maxColsCount = ws.Columns.Count

        resultRange = all

        startRow = all.Row
        endRow = startRow + all.Rows.Count - 1
        startCol = all.Column
        endCol = startCol + all.Columns.Count - 1


        With ws.UsedRange
            ' Last used row and column come from the used range's origin plus its size; used range
            ' B3:D10 gives maxR = 3+8-1 = 10 and maxC = 2+3-1 = 4.
            maxR = .Row + .Rows.Count - 1
            maxC = .Column + .Columns.Count - 1
        End With
        i = endRow
        j = endCol

        ' Only a dimension that spans the whole sheet is clipped. For whole columns B:C and the
        ' used range above, i = 10 and j stays 3, so the result is B1:C10.
        If Not rowsCount < maxRowCount Then
            i = maxR
        End If


        If Not colsCount < maxColsCount Then
            j = maxC
        End If

        resultRange = ws.Range(ws.Cells(startRow, startCol), ws.Cells(i, j))

        Return resultRange
    End Function

    ' 根据成员最大的行列获取有效的选择区域.若单元格只有与成员已使用最大的行列区域相交的区域才被选择. 
    Public Shared Function GetValidRange_ResizeIfEntireRowCol(ByVal all As Excel.Range) As Excel.Range
        On Error Resume Next

        If all Is Nothing Then
            Return Nothing
        End If

        Dim ws As Excel.Worksheet, rowsCount As Long, colsCount As Long, maxRowCount As Long, maxColsCount As Long
        ws = all.Worksheet
        rowsCount = all.Rows.Count
        colsCount = all.Columns.Count

        maxRowCount = ws.Rows.Count
        maxColsCount = ws.Columns.Count

        ' The test matches isEntireRowCol. A range that is smaller than the sheet in both
        ' directions is returned unchanged.
        If rowsCount >= maxRowCount Or colsCount >= maxColsCount Then
            Dim newR As Excel.Range = GetMaxAreaByUsedMaxRowCol(all)
            Dim sAddress As String = newR.Address(False, False)
            newR.Select()
            If Comm.MSGTT("不能选择整行或整列。" & vbCrLf & "将自动转为有效选区: " & sAddress & "，是否继续？", vbOKCancel, "公式向导") = MsgBoxResult.Ok Then
                all = newR
            Else
                all.Select()
                Return Nothing
            End If
        End If

        Return all
    End Function

    Public Shared Function isEntireRowCol(ByVal all As Excel.Range) As Boolean
        On Error Resume Next

        If all Is Nothing Then
            Return False
        End If

        Dim ws As Excel.Worksheet, rowsCount As Long, colsCount As Long, maxRowCount As Long, maxColsCount As Long
        ws = all.Worksheet
        rowsCount = all.Rows.Count
        colsCount = all.Columns.Count

        maxRowCount = ws.Rows.Count
        maxColsCount = ws.Columns.Count

        If rowsCount >= maxRowCount Or colsCount >= maxColsCount Then
            Return True
        End If
        Return False
    End Function

    '第一个角格，Found=true
    Public Shared Function IsFirstMergeCell(ByVal r As Excel.Range) As Boolean
        On Error Resume Next
        ' True when r is the top-left cell of its merge area; an unmerged single cell is its own
        ' merge area. Passing the whole merged block A1:B2 compares "$A$1:$B$2" with "$A$1" and
        ' gives False.
        If r.MergeArea.Cells(1, 1).Address = r.Address Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function HasMergeCells(ByVal area As Excel.Range) As Boolean
        On Error Resume Next
        If area.MergeCells Or IsNothing(area.MergeCells) Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function HasHiddenCells(ByVal all As Excel.Range) As Boolean
        On Error Resume Next
        ' On one cell SpecialCells covers the sheet's used area, so only its part inside all counts.
        Dim cellsCount As Integer = all.Cells.Count, visibleCellCount As Integer = GLB.xlApp.Intersect(all, all.SpecialCells(Excel.XlCellType.xlCellTypeVisible)).Cells.Count
        ' If either count fails, it stays 0 and control falls through to the address comparison
        ' below.
        If cellsCount > 0 And visibleCellCount > 0 Then
            ' A1:A10 with row 5 hidden gives 10 cells against 9 visible, so the result is True.
            If cellsCount = visibleCellCount Then
                Return False
            Else
                Return True
            End If
        End If

        '如果处理出错，10多000行区域处理需要.1秒
        Dim shellAddress As String = all.Address(False, False), visibleAddress As String = all.SpecialCells(Excel.XlCellType.xlCellTypeVisible).Address(False, False)
        ' Visible cells of a partly hidden area form a multi-area address such as "A1:A4,A6:A10",
        ' which differs from "A1:A10".
        If shellAddress = visibleAddress Then
            Return False
        Else
            Return True
        End If
    End Function
End Class
End Namespace
