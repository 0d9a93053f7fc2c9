' Stands in for Excel's window, ribbon: how Excel calls a ribbon object's callbacks by name.
Imports Microsoft.Office.Core

Namespace ExcelHost
Public Module RibbonDispatch
    ''' <summary>
    ''' A click on the control id (with its tag): calls ribbonObject's method onAction with that control.
    ''' </summary>
    Public Sub Invoke(ribbonObject As Object, onAction As String, id As String, tag As String)
        CallByName(ribbonObject, onAction, CallType.Method, New HostRibbonControl(id, tag))
    End Sub
End Module

Public Class HostRibbonControl
    Implements IRibbonControl
    Public ReadOnly Property Id As String Implements IRibbonControl.Id
    Public ReadOnly Property Tag As String Implements IRibbonControl.Tag

    Public Sub New(id As String, tag As String)
        Me.Id = id
        Me.Tag = tag
    End Sub
End Class
End Namespace
