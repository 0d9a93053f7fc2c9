Namespace FormulaGuide
Module Load

    ''' <summary>
    ''' Reads the whole file into one string using Encoding.Default, so text without a byte order
    ''' mark must match that encoding.
    ''' </summary>
    Function GetXmlString(filePath As String) As String
        Using sr = New System.IO.StreamReader(filePath, System.Text.Encoding.Default)
            If sr IsNot Nothing Then
                Return sr.ReadToEnd()
            End If
        End Using

        Return Nothing
    End Function

    Function GetResXmlString() As String
        ' Returns the customUI text embedded in the project resources, so no file on disk is
        ' needed.
        Return My.Resources.customUI
    End Function
End Module
End Namespace
