Imports System.Runtime.InteropServices

Namespace FormulaGuide
''' <summary>
''' Sets the line spacing of a RichTextBox, in twips, through EM_SETPARAFORMAT. Where user32 is
''' missing (Mono off Windows) the call does nothing.
''' </summary>
Public Class SetLineSpace
    Private Const EM_SETPARAFORMAT As Integer = &H447
    ''' <summary>
    ''' dwMask carries only this flag, so the control reads just the line-spacing fields and the
    ''' rest of the structure may stay zero.
    ''' </summary>
    Private Const PFM_LINESPACING As Integer = &H100

    <StructLayout(LayoutKind.Sequential)>
    Private Structure PARAFORMAT2
        Public cbSize As Integer
        Public dwMask As Integer
        Public wNumbering As Short
        Public wReserved As Short
        Public dxStartIndent As Integer
        Public dxRightIndent As Integer
        Public dxOffset As Integer
        Public wAlignment As Short
        Public cTabCount As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> Public rgxTabs As Integer()
        Public dySpaceBefore As Integer
        Public dySpaceAfter As Integer
        Public dyLineSpacing As Integer
        Public sStyle As Short
        Public bLineSpacingRule As Byte
        Public bOutlineLevel As Byte
        Public wShadingWeight As Short
        Public wShadingStyle As Short
        Public wNumberingStart As Short
        Public wNumberingStyle As Short
        Public wNumberingTab As Short
        Public wBorderSpace As Short
        Public wBorderWidth As Short
        Public wBorders As Short
    End Structure

    <DllImport("user32.dll")>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByRef lParam As PARAFORMAT2) As IntPtr
    End Function

    Public Shared Sub Apply(ByVal rtb As RichTextBox, ByVal spacing As Integer)
        ' Saved before SelectAll changes the selection, so the caller's selection can be put back.
        Dim selStart As Integer = rtb.SelectionStart, selLength As Integer = rtb.SelectionLength
        Try
            Dim fmt As New PARAFORMAT2
            ' The array is created at the 32 entries its SizeConst declares.
            fmt.rgxTabs = New Integer(31) {}
            ' cbSize tells the control which structure it receives; it comes from the marshalled
            ' size, with rgxTabs counted at its fixed 32 entries.
            fmt.cbSize = Marshal.SizeOf(fmt)
            fmt.dwMask = PFM_LINESPACING
            ' Twips are 1/20 point: 240 gives 12-point lines.
            fmt.dyLineSpacing = spacing
            ' Rule 4: dyLineSpacing is the exact spacing in twips.
            fmt.bLineSpacingRule = 4
            ' The message formats the current selection, so selecting everything applies the
            ' spacing to every paragraph.
            rtb.SelectAll()
            SendMessage(rtb.Handle, EM_SETPARAFORMAT, IntPtr.Zero, fmt)
        Catch
        End Try
        ' Outside the Try, so the selection is restored even when SendMessage failed.
        rtb.Select(selStart, selLength)
    End Sub
End Class
End Namespace
