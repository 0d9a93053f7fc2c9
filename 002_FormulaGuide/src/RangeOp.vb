' Wraps one Excel Range so its values and formulas can be read into two 2-D arrays, changed, and
' written back. Read must come first: it fills data, fml, rows and cols. Write returns False until
' fml and a nonzero size are set, and a Nothing range makes both calls return False.
Imports Microsoft.Office.Interop.Excel
Imports FormulaGuide.ExcelHelper

Namespace FormulaGuide
Public Class RangeOp
    Public data As Object(,) = Nothing
    Public fml As Object(,) = Nothing
    Public rows As Long = 0
    Public cols As Long = 0
    Dim all As Range = Nothing
    Public Sub New(tar As Range)
        If tar IsNot Nothing Then
            all = tar
        End If
    End Sub

    Public Function Read() As Boolean
        If all Is Nothing Then Return False
        Call ReadRange(all, data)
        Call ReadRangeFormula(all, fml)

        rows = all.Rows.Count
        cols = all.Columns.Count
        Return True
    End Function

    Public Function Write(isFormula As Boolean) As Boolean
        If all Is Nothing Then Return False
        If fml Is Nothing Then Return False
        ' rows and cols are captured at Read time and passed on so the writers know the array
        ' extent.
        If rows = 0 Or cols = 0 Then Return False
        If isFormula Then
            Call WriteRangeFormula(all, fml, rows, cols)
        Else
            Call WriteRange(all, data, rows, cols)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True when the text begins with "=", for example "=A1+1"; Nothing or a zero-length
    ''' string gives False.
    ''' </summary>
    Public Shared Function isFormula(formula As String) As Boolean
        If formula Is Nothing Then Return False
        If formula.Length > 0 AndAlso formula.Substring(0, 1) = "=" Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
End Namespace
