Namespace FormulaGuide
''' <summary>
''' A message with three buttons. ShowDlg returns OK when a button is clicked, and m_Select then
''' holds which one (1 to 3, in the order the captions are passed).
''' </summary>
Public Class MyMsgBox
    Inherits Form

    Public m_Select As Integer = 0

    Public Function ShowDlg(ByVal title As String, ByVal msg As String, ByVal btn1 As String, ByVal btn2 As String, ByVal btn3 As String) As DialogResult
        Text = title
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(372, 150)
        Controls.Add(New Label With {.Text = msg, .Location = New Point(12, 12), .Size = New Size(348, 84)})
        Dim caps As String() = {btn1, btn2, btn3}
        For i As Integer = 0 To 2
            Dim b As New Button With {.Text = caps(i), .Tag = i + 1, .Size = New Size(108, 28), .Location = New Point(12 + i * 120, 108)}
            AddHandler b.Click, AddressOf Button_Click
            Controls.Add(b)
        Next
        Return ShowDialog()
    End Function

    Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        m_Select = CType(sender, Button).Tag
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
End Namespace
