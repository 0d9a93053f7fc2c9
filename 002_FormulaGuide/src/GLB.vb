Imports Microsoft.Office.Interop

Namespace FormulaGuide
''' <summary>
''' Globals that ThisAddIn sets at startup: the Excel application and the add-in's folder.
''' </summary>
Module GLB
    Public xlApp As Excel.Application
    Public AppPath As String = ""
    ''' <summary>
    ''' Taken around writes that must not interleave with another thread's.
    ''' </summary>
    Public syncObj As New Object
End Module
End Namespace
