' Shared helpers for a ListBox: removing the selected items, keeping only the selected items,
' clearing the box, and wiring file drag-and-drop so that dropped paths are appended as items.
Imports FormulaGuide

Namespace FormulaGuide.ControlHelper
    Public Class ListBoxHelper

        Public Shared Sub RemoveSelect(lbox As ListBox)
            On Error Resume Next
            If lbox.SelectedItems.Count > 0 Then
                ' The selection is copied into an array first, because removing items changes
                ' SelectedItems while it is being walked.
                Dim items(lbox.SelectedItems.Count - 1) As Object
                lbox.SelectedItems.CopyTo(items, 0)

                For Each item In items
                    lbox.Items.Remove(item)
                Next
            End If
        End Sub

        Public Shared Sub RemoveOther(lbox As ListBox)
            On Error Resume Next
            If lbox.SelectedItems.Count > 0 Then
                ' Walks backwards so that RemoveAt does not shift the indexes of items not yet
                ' checked. The Count test above means that with no selection nothing is removed.
                For i = lbox.Items.Count - 1 To 0 Step -1
                    If lbox.SelectedItems.Contains(lbox.Items(i)) Then


                    Else
                        lbox.Items.RemoveAt(i)

                    End If

                Next
            End If
        End Sub

        Public Shared Sub RemoveAll(lbox As ListBox)
            On Error Resume Next
            ' The loop bound is evaluated once at entry, so removing index 0 that many times
            ' empties the box.
            For i = 0 To lbox.Items.Count - 1
                lbox.Items.RemoveAt(0)
            Next
        End Sub

        Public Shared Sub EnableDragFile(lbox As ListBox)
            lbox.AllowDrop = True

            AddHandler lbox.DragEnter, AddressOf ListBox_DragEnter
            AddHandler lbox.DragOver, AddressOf ListBox_DragOver
            AddHandler lbox.DragDrop, AddressOf ListBox_DragDrop
        End Sub

        Private Shared Sub ListBox_DragEnter(sender As Object, e As DragEventArgs)
            ' Accepting every effect on enter and over lets a drop happen; the data itself is only
            ' checked in DragDrop.
            e.Effect = DragDropEffects.All
        End Sub

        Private Shared Sub ListBox_DragOver(sender As Object, e As DragEventArgs)
            e.Effect = DragDropEffects.All
        End Sub

        Private Shared Sub ListBox_DragDrop(sender As Object, e As DragEventArgs)
            On Error Resume Next
            Dim lbox As ListBox = sender
            ' Only file drops are handled. FileDrop data is an array of paths, and each path is
            ' added as its own item, duplicates included.
            If e.Data.GetDataPresent(DataFormats.FileDrop, False) Then
                Dim strFiles() As String = e.Data.GetData(DataFormats.FileDrop)
                For Each objFile In strFiles

                    lbox.Items.Add(objFile)
                Next
            End If
        End Sub
    End Class
End Namespace
