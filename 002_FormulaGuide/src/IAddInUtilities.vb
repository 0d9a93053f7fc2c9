' A COM-visible interface that exposes a data import and an undo call returning an object.
Imports System.Runtime.InteropServices
Namespace FormulaGuide
<ComVisibleAttribute(True)> _
Public Interface IAddInUtilities
    Sub ImportData()

    Function Addin_UndoCall() As Object
End Interface

End Namespace
