Imports System.Runtime.InteropServices
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
''' <summary>
''' The add-in's automation object: what the undo workbook's macro and other COM clients call.
''' </summary>
<ComVisible(True)> _
<ClassInterface(ClassInterfaceType.None)> _
Public Class AddInUtilities
    Implements IAddInUtilities

    ''' <summary>
    ''' Writes fixed text into A1 of the active sheet; when no sheet is active nothing is written.
    ''' </summary>
    Public Sub ImportData() Implements IAddInUtilities.ImportData
        Dim activeWorksheet As Excel.Worksheet = Globals.ThisAddIn.Application.ActiveSheet
        If activeWorksheet IsNot Nothing Then
            Dim cellA1 As Excel.Range = activeWorksheet.Range("A1")
            cellA1.Value2 = "This is my data"
        End If
    End Sub

    ''' <summary>
    ''' Hands the undo to Backup_Sheet.undo_proc and returns Nothing, so COM callers get no result
    ''' value.
    ''' </summary>
    Public Function Addin_UndoCall() As Object Implements IAddInUtilities.Addin_UndoCall
        Backup_Sheet.undo_proc()
        Return Nothing
    End Function
End Class
End Namespace
