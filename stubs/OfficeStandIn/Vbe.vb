' Stand-in for VBA's project model (Microsoft.Vbe.Interop): a workbook's code modules. The code is kept as
' text only; nothing here runs VBA.
Namespace Microsoft.Vbe.Interop

Public Enum vbext_ComponentType
    vbext_ct_StdModule = 1
End Enum

Public Class VBProject
    Public ReadOnly Property VBComponents As New VBComponents
End Class

Public Class VBComponents
    Implements IEnumerable
    Private ReadOnly m_List As New List(Of VBComponent)

    ''' <summary>
    ''' Adds an empty module named ModuleN.
    ''' </summary>
    Public Function Add(ComponentType As vbext_ComponentType) As VBComponent
        Dim n As Integer = 1
        Do While m_List.Any(Function(c) c.Name = "Module" & n)
            n += 1
        Loop
        Dim comp As New VBComponent With {.Name = "Module" & n}
        m_List.Add(comp)
        Return comp
    End Function

    Public Sub Remove(VBComponent As VBComponent)
        m_List.Remove(VBComponent)
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_List.ToList().GetEnumerator()
    End Function
End Class

Public Class VBComponent
    Public Property Name As String
    Public ReadOnly Property CodeModule As New CodeModule
End Class

Public Class CodeModule
    Private ReadOnly m_Lines As New List(Of String)

    ''' <summary>
    ''' Inserts Code (one or more lines) before line Line (1-based).
    ''' </summary>
    Public Sub InsertLines(Line As Integer, Code As String)
        m_Lines.InsertRange(Math.Min(Line - 1, m_Lines.Count), Code.Replace(vbCrLf, vbLf).Split(ChrW(10)))
    End Sub
End Class

End Namespace
