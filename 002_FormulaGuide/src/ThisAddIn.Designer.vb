Option Strict Off
Option Explicit On

Namespace FormulaGuide
    <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "10.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCode()> _
    Partial Public NotInheritable Class ThisAddIn
        Inherits Global.Microsoft.Office.Tools.AddInBase

        Protected Overrides Sub Initialize()
            MyBase.Initialize()
            Globals.ThisAddIn = Me
            Globals.Factory = Me.Factory
        End Sub
    End Class
End Namespace
