' Replaces each run of the characters & < > ' " in a string with one underscore: "a&<b" becomes
' "a_b".
Imports System.Text.RegularExpressions
Imports stdole

Namespace FormulaGuide
'2.6
Public Class RibbonHelper

    Public Shared Function TransferToVaildString(ByVal v As String) As String
        Dim re As Regex
        re = New Regex("[&<>'""]+")

        Return re.Replace(v, "_")
    End Function
End Class
End Namespace
