' Shared ListView helpers for removing the selected items and for testing whether any item's main
' text equals a given string.
Namespace FormulaGuide.ControlHelper
    Public Class ListViewHelper

        Public Shared Sub RemoveSelect(lv As ListView)
            On Error Resume Next
            If lv.SelectedItems.Count > 0 Then

                ' Walks the selection from its end, because each removal shrinks SelectedItems.
                For i = lv.SelectedItems.Count - 1 To 0 Step -1
                    Dim item As ListViewItem = lv.SelectedItems(i)
                    lv.Items.Remove(item)
                Next
            End If

        End Sub

        ''' <summary>
        ''' Compares only each item's Text, not its subitems; an empty list returns False.
        ''' </summary>
        Public Shared Function isItemsExistText(lv As ListView, txt As String) As Boolean
            On Error Resume Next
            For Each item As ListViewItem In lv.Items
                If item.Text = txt Then
                    Return True
                End If
            Next
            Return False
        End Function

    End Class
End Namespace
