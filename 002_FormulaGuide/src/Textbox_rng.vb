Imports Microsoft.Office.Interop

Namespace FormulaGuide
''' <summary>
''' A cell or range input. The address is typed (also 'Sheet'!A1) or picked on the sheet with the
''' button, which asks Excel's InputBox with myPromp and myTitle. GetRange is Nothing when the text
''' names no range.
''' </summary>
Public Class Textbox_rng
    Inherits UserControl

    Public Event RangeChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Property myPromp As String = ""
    Public Property myTitle As String = ""

    Private WithEvents m_Text As New TextBox
    Private WithEvents m_Button As New Button
    Private m_Range As Excel.Range = Nothing
    ' True while the text is written from m_Range, so it is not parsed back.
    Private m_Setting As Boolean = False

    Public Sub New()
        m_Text.Dock = DockStyle.Fill
        m_Button.Dock = DockStyle.Right
        m_Button.Width = 28
        m_Button.Text = "..."
        Controls.Add(m_Text)
        Controls.Add(m_Button)
    End Sub

    Public Sub Init(ByVal rng As Excel.Range)
        m_Range = rng
        m_Setting = True
        m_Text.Text = ""
        If rng IsNot Nothing Then
            m_Text.Text = rng.Address(False, False)
            ' A range on another sheet than the active one keeps its sheet in the text.
            If rng.Worksheet.Name <> GLB.xlApp.ActiveSheet.Name Then m_Text.Text = "'" & rng.Worksheet.Name & "'!" & m_Text.Text
        End If
        m_Setting = False
        RaiseEvent RangeChanged(Me, EventArgs.Empty)
    End Sub

    Public Function GetRange() As Excel.Range
        Return m_Range
    End Function

    Private Sub m_Text_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_Text.TextChanged
        If m_Setting Then Return
        m_Range = Nothing
        Try
            If m_Text.Text.Trim() <> "" Then m_Range = GLB.xlApp.Range(m_Text.Text.Trim())
        Catch
        End Try
        RaiseEvent RangeChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub m_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_Button.Click
        Dim r As Excel.Range = ExcelHelper.InputBoxRange(FindForm(), myPromp, myTitle, m_Text.Text)
        If r IsNot Nothing Then Init(r)
    End Sub
End Class
End Namespace
