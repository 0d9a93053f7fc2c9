' Plain data holders for a formula with its display name and parameters, each carrying a type
' code, remark, default value and row and column absolute flags.
Namespace FormulaGuide
Public Class InputFormula
    Public id As Integer
    Public showName As String = ""
    Public formula As String = ""
    ''' <summary>
    ''' Starts as Nothing, because no list is created here.
    ''' </summary>
    Public ParameterList As List(Of Parameter_info)
End Class
Public Class Parameter_info
    Public Parameter As String
    Public Parameter_type As Integer
    Public remark As String
    Public default_value As String
    Public RowAbsolute As Boolean
    Public ColAbsolute As Boolean
End Class
End Namespace
