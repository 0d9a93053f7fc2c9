Imports Microsoft.Office.Core

Namespace FormulaGuide
''' <summary>
''' The ribbon object that ThisAddIn hands Excel: its XML is My.Resources.customUI, and each button's
''' callback passes the click to its handler in Connect_2007, or opens the button's help when Ctrl is
''' held.
''' </summary>
<Runtime.InteropServices.ComVisible(True)> _
Public Class Ribbon
    Implements IRibbonExtensibility

    ''' <summary>
    ''' Set by Ribbon_Load from the IRibbonUI it is given.
    ''' </summary>
    Private ribbon As IRibbonUI

    Public Function GetCustomUI(ByVal ribbonID As String) As String Implements IRibbonExtensibility.GetCustomUI
        ' The same XML is returned whatever ribbonID is asked for.
        Return GetResXmlString()
    End Function

    ''' <summary>
    ''' Ribbon callbacks are found by the names written in the XML, so renaming this or any public
    ''' handler below breaks its control.
    ''' </summary>
    Public Sub Ribbon_Load(ByVal ribbonUI As IRibbonUI)
        Me.ribbon = ribbonUI
    End Sub

    ''' <summary>
    ''' Every handler here first asks Tip.ShowCtrlHelp; when it returns True the click ends there,
    ''' and only on False does the Connect_2007 action run.
    ''' </summary>
    Public Sub btn_FormulaQuery_act(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        ' Some handlers pass the control on and others call with no argument, each matching its
        ' Connect_2007 method.
        Connect_2007.btn_FormulaQuery_act()
    End Sub
    Public Sub btn_ExcelComm_act(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_ExcelComm_act(control)
    End Sub
    Public Sub btn_SolveOnline_act(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_SolveOnline_act(control)
    End Sub
    Public Sub btn_ExcelVedio_act(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_ExcelVedio_act()
    End Sub
    Public Sub btn_SettingCenter_act(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_SettingCenter_act(control)
    End Sub
    Public Sub btn_AboutVelnoMex_act(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_AboutVelnoMex_act(control)
    End Sub
    Public Sub btn_SoftReg(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_SoftReg()
    End Sub
    Public Sub btn_DingzhiFuwu_act(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_DingzhiFuwu_act(control)
    End Sub
    Public Sub btn_Suggest_act(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_Suggest_act(control)
    End Sub
    Public Sub btn_moreTool_act(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_moreTool_act(control)
    End Sub
    Public Sub btn_Annouce_act(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_Annouce_act(control)
    End Sub
    Public Sub btn_HelpGif_act(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_HelpGif_act(control)
    End Sub
    ''' <summary>
    ''' Controls with no action of their own can point here; it still goes through the help test
    ''' first.
    ''' </summary>
    Public Sub undefined_fun(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.undefined_fun(control)
    End Sub

    ' The index handlers take their code from the control's tag.
    Public Sub btn_lg(ByVal control As IRibbonControl)
        ' control.Tag must hold a number: CInt on an empty or non-numeric tag throws
        ' InvalidCastException before the handler runs; a tag "3" gives 3, and "2.6" rounds to 3.
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_lg(CInt(control.Tag))
    End Sub
    ''' <summary>
    ''' Each family passes the tag to its own Connect_2007 method, so the same tag number in two
    ''' families means two different actions.
    ''' </summary>
    Public Sub btn_text(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_text(CInt(control.Tag))
    End Sub
    Public Sub btn_find(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_find(CInt(control.Tag))
    End Sub
    Public Sub btn_math(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_math(CInt(control.Tag))
    End Sub
    Public Sub btn_date(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_date(CInt(control.Tag))
    End Sub
    Public Sub btn_extract(ByVal control As IRibbonControl)
        If Tip.ShowCtrlHelp(control) Then Exit Sub
        Connect_2007.btn_extract(CInt(control.Tag))
    End Sub
End Class
End Namespace
