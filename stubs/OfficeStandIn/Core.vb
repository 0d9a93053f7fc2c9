' Stand-in for the Office shared library (Microsoft.Office.Core): the ribbon interfaces and COM add-ins that
' FormulaGuide and its host use.
Namespace Microsoft.Office.Core

Public Interface IRibbonControl
    ReadOnly Property Id As String
    ReadOnly Property Tag As String
End Interface

Public Interface IRibbonExtensibility
    Function GetCustomUI(RibbonID As String) As String
End Interface

Public Interface IRibbonUI
    Sub Invalidate()
    Sub InvalidateControl(ControlID As String)
End Interface

''' <summary>
''' A loaded COM add-in; Object is what the add-in handed out as its automation object.
''' </summary>
Public Class COMAddIn
    Public ReadOnly Property ProgId As String
    Public ReadOnly Property [Object] As Object

    Friend Sub New(progId As String, obj As Object)
        Me.ProgId = progId
        [Object] = obj
    End Sub
End Class

Public Class COMAddIns
    Implements IEnumerable
    Private ReadOnly m_List As New List(Of COMAddIn)

    Public ReadOnly Property Count As Integer
        Get
            Return m_List.Count
        End Get
    End Property

    ''' <summary>
    ''' Index is a 1-based position or a ProgId.
    ''' </summary>
    Default Public ReadOnly Property Item(Index As Object) As COMAddIn
        Get
            If TypeOf Index Is String Then Return m_List.First(Function(a) String.Equals(a.ProgId, CStr(Index), StringComparison.OrdinalIgnoreCase))
            Return m_List(CInt(Index) - 1)
        End Get
    End Property

    Friend Sub Add(progId As String, obj As Object)
        m_List.RemoveAll(Function(a) a.ProgId = progId)
        m_List.Add(New COMAddIn(progId, obj))
    End Sub

    Friend Sub Remove(progId As String)
        m_List.RemoveAll(Function(a) a.ProgId = progId)
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_List.GetEnumerator()
    End Function
End Class

End Namespace
