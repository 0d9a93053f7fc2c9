' Stands in for Excel's window, start: Excel opens the workbooks, the VSTO runtime loads the add-in
' FormulaGuide.ThisAddIn, and the window shows.
Imports Microsoft.Office.Tools
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelHost
Public Module Program
    ''' <summary>
    ''' ExcelHost [file.tsv ...]: an empty workbook, or one workbook for each tab-separated text file.
    ''' </summary>
    Public Sub Main(args As String())
        Application.EnableVisualStyles()
        Dim app As New Excel.Application
        If args.Length = 0 Then app.Workbooks.Add()
        For Each file In args
            OpenTextFile(app, file)
        Next
        Dim addIn As AddInBase = AddInLoader.Load("FormulaGuide.ThisAddIn, FormulaGuide", app)
        Application.Run(New HostWindow(app, addIn))
        AddInLoader.Unload(addIn)
    End Sub

    ''' <summary>
    ''' A new workbook whose one sheet, named after the file, holds its lines as rows and its tab-separated
    ''' fields as cells; a field starting with "=" is a formula.
    ''' </summary>
    Public Function OpenTextFile(app As Excel.Application, file As String) As Excel.Workbook
        Dim wb As Excel.Workbook = app.Workbooks.Add()
        Dim ws As Excel.Worksheet = wb.Worksheets(1)
        Do While wb.Worksheets.Count > 1
            wb.Worksheets(2).Delete()
        Loop
        ws.Name = IO.Path.GetFileNameWithoutExtension(file)
        Dim lines As String() = IO.File.ReadAllLines(file)
        For r = 0 To lines.Length - 1
            Dim cells As String() = lines(r).Split(ControlChars.Tab)
            For c = 0 To cells.Length - 1
                If cells(c).StartsWith("=") Then
                    ws.Cells(r + 1, c + 1).Formula = cells(c)
                ElseIf cells(c) <> "" Then
                    ws.Cells(r + 1, c + 1).Value = cells(c)
                End If
            Next
        Next
        Return wb
    End Function
End Module
End Namespace
