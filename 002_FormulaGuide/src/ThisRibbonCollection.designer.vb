Option Strict On
Option Explicit On


Namespace FormulaGuide
    <Global.System.Diagnostics.DebuggerNonUserCode(), _
     Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "10.0.0.0")> _
    Friend NotInheritable Class ThisRibbonCollection
        Inherits Global.Microsoft.Office.Tools.Ribbon.RibbonCollectionBase

        Friend Sub New(ByVal factory As Global.Microsoft.Office.Tools.Ribbon.RibbonFactory)
            MyBase.New(factory)
        End Sub
    End Class
End Namespace
