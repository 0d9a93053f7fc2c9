Namespace FormulaGuide
''' <summary>
''' A box for a value that goes into a formula. GetExp puts typed text in quotes and leaves numbers
''' as they are; with myIsExp, text typed after "=" is taken as a formula expression.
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
    ''' Empty text gives "". With myIsExp (or isX) text typed after "=" is an expression and goes
    ''' in as it is, e.g. "=A1*2" gives A1*2; other text is quoted.
    ''' </summary>
    Public Function GetExp(Optional ByVal isX As Boolean = False) As String
        Dim s As String = Text
        If s = "" OrElse IsNumeric(s) Then Return s
        If (myIsExp OrElse isX) AndAlso s.StartsWith("=") Then Return s.Substring(1)
        Return """" & s.Replace("""", """""") & """"
    End Function

    Public Shared Function isNumberExp(ByVal exp As String) As Boolean
        Return IsNumeric(exp)
    End Function
End Class
End Namespace
