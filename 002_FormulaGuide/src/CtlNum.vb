Namespace FormulaGuide
''' <summary>
''' The round badge that numbers a step of a dialog; an optional step is drawn grey.
''' </summary>
Public Class CtlNum
    Inherits UserControl

    ''' <summary>
    ''' Setting it does not repaint by itself; the grey shows at the next paint.
    ''' </summary>
    Public Property myIsOptional As Boolean = False

    Public Sub New()
        ' Double buffering avoids flicker, and ResizeRedraw repaints the whole badge on resize
        ' because the circle is centred.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        ' The number is drawn in OnPaint, so a new Text needs a repaint to appear.
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The circle uses the smaller side less 2 pixels, centred; e.g. a 30 by 24 control gives d
        ' = 22 and a circle at (4,1).
        Dim d As Integer = Math.Min(Width, Height) - 2
        Dim rc As New Rectangle((Width - d) \ 2, (Height - d) \ 2, d, d)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Using b As New SolidBrush(If(myIsOptional, Color.Gray, Color.SteelBlue))
            e.Graphics.FillEllipse(b, rc)
        End Using
        TextRenderer.DrawText(e.Graphics, Text, Font, rc, Color.White, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
End Namespace
