Imports System.IO
Imports SoftRegAPI

Namespace FormulaGuide
Public Class ThisAddIn

    Private Sub ThisAddIn_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup
        ' GLB is filled before anything else, since the forms and Textbox_rng read GLB.xlApp.
        GLB.xlApp = Me.Application
        ' AppPath is the folder holding the add-in's assembly file.
        GLB.AppPath = Path.GetDirectoryName(GetType(ThisAddIn).Assembly.Location)
        Backup_Sheet.Backup_Init()
        ' The registration name and the assembly's version go to InitSoftReg.
        SoftRegHelper.InitSoftReg("FormulaGuide", GetType(ThisAddIn).Assembly.GetName().Version.ToString())
        InitCom_Fun()
    End Sub

    Protected Overrides Function CreateRibbonExtensibilityObject() As Microsoft.Office.Core.IRibbonExtensibility
        ' A new Ribbon is made each time Office asks for one.
        Return New Ribbon()
    End Function

    ''' <summary>
    ''' The undo workbook's macro reaches the add-in through this object (COMAddIns).
    ''' </summary>
    Protected Overrides Function RequestComAddInAutomationService() As Object
        Return New AddInUtilities()
    End Function
End Class
End Namespace
