Namespace FormulaGuide
''' <summary>
''' A whole-number box kept within MinValue..MaxValue; ValueChanged reports each change.
''' </summary>
Public Class TextBox_Num
    Inherits NumericUpDown

    ''' <summary>
    ''' NumericUpDown keeps Minimum and Maximum as Decimal, so the Double is converted; a MinValue
    ''' above MaxValue also raises Maximum.
    ''' </summary>
    Public Property MinValue As Double
        Get
            Return Minimum
        End Get
        Set(ByVal value As Double)
            Minimum = value
        End Set
    End Property

    Public Property MaxValue As Double
        Get
            Return Maximum
        End Get
        Set(ByVal value As Double)
            Maximum = value
        End Set
    End Property

    ''' <summary>
    ''' CInt rounds halves to even: 2.5 gives 2, 3.5 gives 4.
    ''' </summary>
    Public Function GetNum() As Integer
        Return CInt(Value)
    End Function
End Class
End Namespace
