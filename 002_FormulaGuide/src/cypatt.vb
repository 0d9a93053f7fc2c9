' Declares the class cypatt in FormulaGuide, with no members.
Namespace FormulaGuide
Public Class cypatt

End Class
End Namespace
