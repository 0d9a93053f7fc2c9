Namespace FormulaGuide
''' <summary>
''' A box for a value that goes into a formula. GetExp puts typed text in quotes and leaves numbers
''' as they are; with myIsExp the text is taken as a formula expression, e.g. A1*2.
''' </summary>
Public Class TextBox_Formula
    Inherits TextBox

    Public Property myIsExp As Boolean = False

    Public Property myText As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    ''' <summary>
    ''' Empty text gives "". isX takes the text as an expression as myIsExp does.
    ''' </summary>
    Public Function GetExp(Optional ByVal isX As Boolean = False) As String
        Dim s As String = Text
        If s = "" OrElse myIsExp OrElse isX OrElse IsNumeric(s) Then Return s
        Return """" & s.Replace("""", """""") & """"
    End Function

    Public Shared Function isNumberExp(ByVal exp As String) As Boolean
        Return IsNumeric(exp)
    End Function
End Class
End Namespace
