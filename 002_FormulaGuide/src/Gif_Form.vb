' Shows the animation file whose path is given to the constructor: on load it sizes the window to
' the image, and on close it releases the image.
Namespace FormulaGuide
Public Class Gif_Form
    Dim m_gifPath As String = ""
    Public Sub New(ByVal gifPath As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        m_gifPath = gifPath

    End Sub
    Private Sub Gif_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        showGif()
    End Sub
    Private Sub Gif_Form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The picture keeps its file open until it is disposed.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
    End Sub
    ''' <summary>
    ''' If the file is missing, the picture is cleared and the title drops the path. Otherwise the
    ''' window's outer size is set to the image's pixel size.
    ''' </summary>
    Public Sub showGif()
        If System.IO.File.Exists(m_gifPath) Then
            Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(m_gifPath)
            Me.Width = img.Width
            Me.Height = img.Height
            PictureBox1.Image = img
            Me.Text = "动画演示 - " & m_gifPath
        Else
            PictureBox1.Image = Nothing
            Me.Text = "动画演示"
        End If

    End Sub

End Class
End Namespace
