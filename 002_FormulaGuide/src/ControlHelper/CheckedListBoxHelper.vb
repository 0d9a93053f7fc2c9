' Shared helpers that set or read the check states of a CheckedListBox by walking its items by
' index from 0 to Count - 1. Every routine starts with On Error Resume Next, so a failing step is
' skipped and the loop goes on rather than raising.
Namespace FormulaGuide.ControlHelper
    Public Class CheckedListBoxHelper
        ''' <summary>
        ''' Checks only the item at idx and unchecks every other item; an idx outside 0..Count-1
        ''' leaves all items unchecked.
        ''' </summary>
        Public Shared Sub SelectOneOnly(cklb As CheckedListBox, idx As Integer)
            On Error Resume Next
            For i = 0 To cklb.Items.Count - 1
                If i = idx Then
                    cklb.SetItemCheckState(i, CheckState.Checked)
                Else
                    cklb.SetItemCheckState(i, CheckState.Unchecked)
                End If
            Next
        End Sub


        Public Shared Sub SelectAll(cklb As CheckedListBox, bSelected As Boolean)
            On Error Resume Next
            For i = 0 To cklb.Items.Count - 1
                If bSelected Then
                    cklb.SetItemCheckState(i, CheckState.Checked)
                Else
                    cklb.SetItemCheckState(i, CheckState.Unchecked)
                End If
            Next

        End Sub


        ''' <summary>
        ''' Inverts each item's state. GetItemChecked treats an indeterminate item as checked, so
        ''' such an item becomes unchecked.
        ''' </summary>
        Public Shared Sub SelectOther(cklb As CheckedListBox)
            On Error Resume Next
            For i = 0 To cklb.Items.Count - 1
                If Not cklb.GetItemChecked(i) Then
                    cklb.SetItemCheckState(i, CheckState.Checked)

                Else
                    cklb.SetItemCheckState(i, CheckState.Unchecked)
                End If

            Next

        End Sub

        ''' <summary>
        ''' Returns the checked items in list order, passing each item to a String list. An empty or
        ''' fully unchecked box gives an empty list.
        ''' </summary>
        Public Shared Function GetSelectedList(cklb As CheckedListBox) As List(Of String)
            On Error Resume Next
            Dim check_list As New List(Of String)
            For i = 0 To cklb.Items.Count - 1
                If cklb.GetItemChecked(i) Then
                    check_list.Add(cklb.Items(i))
                End If
            Next
            Return check_list
        End Function

        ''' <summary>
        ''' Returns the zero-based positions of the checked items in ascending order, for callers
        ''' that need indexes rather than text.
        ''' </summary>
        Public Shared Function GetSelectedIndexList(cklb As CheckedListBox) As List(Of Integer)
            On Error Resume Next
            Dim check_list As New List(Of Integer)
            For i = 0 To cklb.Items.Count - 1
                If cklb.GetItemChecked(i) Then
                    check_list.Add(i)
                End If
            Next
            Return check_list
        End Function


    End Class
End Namespace
