Imports System.Text.RegularExpressions
Imports stdole

Namespace FormulaGuide
'2.6
Public Class RibbonHelper

    ''' <summary>
    ''' Each run of these characters becomes one underscore, e.g. "A&amp;&amp;B" gives "A_B".
    ''' </summary>
    Public Shared Function TransferToVaildString(ByVal v As String) As String
        Dim str As String = "", re As Regex
        re = New Regex("[&<>'""]+")
        str = re.Replace(v, "_")
        re = Nothing

        Return str
    End Function
End Class
End Namespace
