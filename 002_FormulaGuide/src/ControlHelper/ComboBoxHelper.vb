Namespace FormulaGuide.ControlHelper
    Public Class ComboBoxHelper

        Public Shared Sub SetComboBoxUI(cmb As ComboBox)
            On Error Resume Next
            'Set the DrawMode to OwnerDrawFixed
            'This is needed for the DrawItem event to work
            cmb.DrawMode = DrawMode.OwnerDrawFixed

            'Add an event handler for DrawItem to the ComboBox
            AddHandler cmb.DrawItem, AddressOf Cmb_Class_DrawItem

            AddHandler cmb.DropDownClosed, AddressOf Cmb_DropDownClosed
        End Sub

        ''' <summary>
        ''' e.Index is -1 when there is no item to draw. Items(-1) then fails, and the error skips
        ''' to the focus rectangle.
        ''' </summary>
        Private Shared Sub Cmb_Class_DrawItem(sender As Object, e As DrawItemEventArgs)
            On Error Resume Next
            Dim cmb As ComboBox = sender
            cmb.DrawMode = DrawMode.OwnerDrawFixed

            'The ItemHeight property could be set larger in the designer 
            'to allow some more room around this text

            If cmb.DroppedDown Then
                'Draw the background highlight of the currently selected item 
                e.DrawBackground()
            Else
            End If
            'Draw the text on top of the highlight 
            'with 2 px padding around sides and top
            Dim myBrush As Brush = System.Drawing.Brushes.Black

            ' Text is always black, even on a highlighted row. With the 2 px offset, 2 px at the
            ' right and bottom fall outside.
            e.Graphics.DrawString(cmb.Items(e.Index), e.Font, myBrush, New RectangleF(e.Bounds.X + 2, e.Bounds.Y + 2, e.Bounds.Width, e.Bounds.Height))
            e.DrawFocusRectangle()
        End Sub

        Private Shared Sub Cmb_DropDownClosed(sender As Object, e As EventArgs)

        End Sub
    End Class
End Namespace
