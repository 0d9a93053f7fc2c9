Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports Microsoft.Office.Interop.Excel

Namespace FormulaGuide
''' <summary>
''' Helpers shared by the whole add-in: messages, debug output, key state, copies, regex text.
''' </summary>
Module Comm
    ''' <summary>
    ''' Shows the message and returns the button the user clicked.
    ''' </summary>
    Public Function MSGTT(ByVal prompt As String, ByVal style As MsgBoxStyle, ByVal title As String) As MsgBoxResult
        Return MsgBox(prompt, style, title)
    End Function

    Public Sub PR(ByVal s As String)
        Debug.Print(s)
    End Sub

    Public Function IsCtrlON() As Boolean
        Return (Control.ModifierKeys And Keys.Control) = Keys.Control
    End Function

    ''' <summary>
    ''' A deep copy made through JSON, so changes to the copy leave the original alone.
    ''' </summary>
    Public Function Clone(Of T)(ByVal obj As T) As T
        Return JsonConvert.DeserializeObject(Of T)(JsonConvert.SerializeObject(obj))
    End Function

    ''' <summary>
    ''' The text that the pattern's matches in str make up, in order. It equals str only when the
    ''' matches cover all of it, e.g. "A1:B4" stays whole but "A1+B2" gives "A1B2".
    ''' </summary>
    Public Function pickText(ByVal str As String, ByVal pattern As String) As String
        Dim s As String = ""
        For Each m As Match In Regex.Matches(str, pattern)
            s &= m.Value
        Next
        Return s
    End Function

    ''' <summary>
    ''' The '[Book]Sheet'! prefix that rng's address needs in a formula in tar, empty when both are
    ''' on one sheet; both names are compared because two workbooks can share a sheet name.
    ''' </summary>
    Public Function SheetPrefix(ByVal rng As Range, ByVal tar As Range) As String
        If rng.Worksheet.Name = tar.Worksheet.Name And rng.Worksheet.Parent.name = tar.Worksheet.Parent.name Then Return ""
        Return "'[" & rng.Worksheet.Parent.name & "]" & rng.Worksheet.Name & "'!"
    End Function
End Module
End Namespace
