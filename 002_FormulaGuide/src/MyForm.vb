' Base dialog for the add-in's forms. It fixes the window frame and opens a web help page when the
' title-bar help button is pressed. It also offers helpers that save and restore control values in
' the registry. Each value is stored under the section "FormulaGuide", keyed first by the form's
' Name and then by the control's Name, so two controls with the same name on one form share an
' entry.
Imports System.ComponentModel

Namespace FormulaGuide
Public Class MyForm
    ''' <summary>
    ''' Maximize and minimize are turned off because Windows Forms only shows the help button when
    ''' both are False.
    ''' </summary>
    Sub New()
        MaximizeBox = False
        MinimizeBox = False
        HelpButton = True
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = True
    End Sub
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' The form's Name is sent to the tip service, and the reply body is taken as the help address.
    ''' Only absolute http or https addresses are opened, through the shell's default handler, and
    ''' any exception is swallowed.
    ''' </summary>
    Protected Overrides Sub OnHelpButtonClicked(e As System.ComponentModel.CancelEventArgs)
        MyBase.OnHelpButtonClicked(e)

        Try
            Dim m_Url As String = FormulaGuide.Tip.GetHelpUrl_ByFormName(Me.Name)
            Dim m_Uri As Uri = ToWebUri(m_Url)
            If m_Url = "" OrElse m_Uri Is Nothing Then
                Comm.MSGTT("没有找到相关帮助", MsgBoxStyle.Information, "公式向导")
                Exit Sub
            End If

            Process.Start(m_Uri.AbsoluteUri)
        Catch ex As Exception

        End Try
    End Sub

    Private Shared Function ToWebUri(ByVal url As String) As Uri
        Dim m_Uri As Uri = Nothing
        If String.IsNullOrEmpty(url) OrElse Not Uri.TryCreate(url.Trim(), UriKind.Absolute, m_Uri) Then
            Return Nothing
        End If
        If m_Uri.Scheme = Uri.UriSchemeHttp OrElse m_Uri.Scheme = Uri.UriSchemeHttps Then
            Return m_Uri
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Errors from the DPI check are ignored, which leaves the designer's scale mode in place.
    ''' </summary>
    Private Sub MyForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        If DpiSetting.IsDpiOn() Then
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        End If
    End Sub


    ''' <summary>
    ''' Matches the exact runtime type name, so only a plain TextBox is stored; subclasses and other
    ''' controls are ignored.
    ''' </summary>
    Protected Sub SaveCtlV(ByVal ctl As System.Windows.Forms.Control)
        On Error Resume Next
        Select Case ctl.GetType.FullName
            Case GetType(System.Windows.Forms.TextBox).FullName
                Dim box As System.Windows.Forms.TextBox = DirectCast(ctl, System.Windows.Forms.TextBox)
                RegistryHelper.SetValue("FormulaGuide", Me.Name, box.Name, box.Text)

        End Select
    End Sub

    ''' <summary>
    ''' An empty stored value counts as absent, so the default is used. If the default is Nothing,
    ''' the ToString error is skipped and the box ends up empty.
    ''' </summary>
    Protected Sub LoadCtlV(ByVal ctl As System.Windows.Forms.Control, ByVal defalutVale As Object)
        On Error Resume Next
        Select Case ctl.GetType.FullName
            Case GetType(System.Windows.Forms.TextBox).FullName
                Dim box As System.Windows.Forms.TextBox = DirectCast(ctl, System.Windows.Forms.TextBox)

                Dim textV As String = RegistryHelper.GetValue("FormulaGuide", Me.Name, box.Name, "")
                If textV = "" Then
                    textV = defalutVale.ToString()
                End If

                box.Text = textV

        End Select
    End Sub

    Protected Sub SaveTextboxValue(ByVal box As System.Windows.Forms.TextBox)
        On Error Resume Next
        RegistryHelper.SetValue("FormulaGuide", Me.Name, box.Name, box.Text)
    End Sub

    Protected Sub LoadTextboxValue(ByVal box As System.Windows.Forms.TextBox, defalutVale As Object)
        On Error Resume Next
        Dim textV As String = RegistryHelper.GetValue("FormulaGuide", Me.Name, box.Name, "")
        If textV = "" Then
            textV = defalutVale.ToString()
        End If

        box.Text = textV
    End Sub

    Protected Sub SaveRichTextboxValue(ByVal ctl As System.Windows.Forms.RichTextBox)
        On Error Resume Next
        RegistryHelper.SetValue("FormulaGuide", Me.Name, ctl.Name, ctl.Text)
    End Sub

    Protected Sub LoadRichTextboxValue(ByVal ctl As System.Windows.Forms.RichTextBox, defalutVale As Object)
        On Error Resume Next

        Dim textV As String = RegistryHelper.GetValue("FormulaGuide", Me.Name, ctl.Name, "")
        If textV = "" Then
            textV = defalutVale.ToString()
        End If
        ctl.Text = textV
    End Sub

    Protected Sub SaveNumbericValue(ByVal numericCtl As System.Windows.Forms.NumericUpDown)
        On Error Resume Next
        RegistryHelper.SetValue("FormulaGuide", Me.Name, numericCtl.Name, CStr(numericCtl.Value))
    End Sub

    ''' <summary>
    ''' With no entry, the control is left untouched. A value that fails to parse, or that lies
    ''' outside Minimum..Maximum, raises an error that is skipped, so the control keeps its value.
    ''' Example: 2.5 saved as "2.5" reads back as 2.5.
    ''' </summary>
    Protected Sub LoadNumbericValue(ByVal numericCtl As System.Windows.Forms.NumericUpDown)
        On Error Resume Next
        Dim textV As String = RegistryHelper.GetValue("FormulaGuide", Me.Name, numericCtl.Name, "")
        If textV = "" Then
            Exit Sub
        End If
        numericCtl.Value = CDec(textV)
    End Sub


End Class
End Namespace
