' Offers two string helpers: finding where the nth occurrence of a substring starts, counting from
' the start or the end, and reversing a string.
Namespace FormulaGuide
Module TextAdv

    Public Function SearchMatch(ByVal str As String, ByVal findText As String, ByVal cnt As Integer, ByVal isFromLast As Boolean) As Integer
        Dim st As Integer = 0

        Dim count As Integer = 0
        If isFromLast Then
            st = str.Length
            count = 0
            Do
                st = str.LastIndexOf(findText, st)

                If st < 0 Then
                    Return -1
                End If
                count += 1
                If count = cnt Then
                    Return st
                End If
                st -= 1
            Loop While st >= 0
        Else
            st = 0
            count = 0
            Do
                st = str.IndexOf(findText, st)
                If st < 0 Then
                    Return -1
                End If
                count += 1
                ' Counting is 1-based: with cnt 2, searching "abab" for "ab" from the front
                ' returns 2.
                If count = cnt Then
                    Return st
                End If
                ' Advancing past the whole match skips overlaps, so "aaa" searched for "aa" with
                ' cnt 2 gives -1.
                st += findText.Length
            Loop While st >= 0

        End If
        Return -1
    End Function

    Public Function ReverseStr(ByVal s As String) As String
        Dim sRet As String = ""
        Dim n As Integer = s.Length - 1
        ' Empty input sets n to -1, so the loop is skipped and "" is returned.
        While n >= 0
            sRet &= s(n)
            n -= 1
        End While
        Return sRet
    End Function

End Module
End Namespace
