Namespace FormulaGuide
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegexCy_Form
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cy1 = New System.Windows.Forms.LinkLabel
        Me.cy2 = New System.Windows.Forms.LinkLabel
        Me.cy3 = New System.Windows.Forms.LinkLabel
        Me.cy4 = New System.Windows.Forms.LinkLabel
        Me.cy5 = New System.Windows.Forms.LinkLabel
        Me.cy6 = New System.Windows.Forms.LinkLabel
        Me.cy7 = New System.Windows.Forms.LinkLabel
        Me.cy8 = New System.Windows.Forms.LinkLabel
        Me.cy9 = New System.Windows.Forms.LinkLabel
        Me.cy10 = New System.Windows.Forms.LinkLabel
        Me.cy11 = New System.Windows.Forms.LinkLabel
        Me.cy12 = New System.Windows.Forms.LinkLabel
        Me.cy13 = New System.Windows.Forms.LinkLabel
        Me.cy14 = New System.Windows.Forms.LinkLabel
        Me.cy15 = New System.Windows.Forms.LinkLabel
        Me.B_CLR = New System.Windows.Forms.Button
        Me.B_ENT = New System.Windows.Forms.Button
        Me.patt1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cy1
        '
        Me.cy1.AutoSize = True
        Me.cy1.Location = New System.Drawing.Point(12, 21)
        Me.cy1.Name = "cy1"
        Me.cy1.Size = New System.Drawing.Size(67, 15)
        Me.cy1.TabIndex = 15
        Me.cy1.TabStop = True
        Me.cy1.Text = "匹配整数"
        '
        'cy2
        '
        Me.cy2.AutoSize = True
        Me.cy2.Location = New System.Drawing.Point(94, 21)
        Me.cy2.Name = "cy2"
        Me.cy2.Size = New System.Drawing.Size(82, 15)
        Me.cy2.TabIndex = 16
        Me.cy2.TabStop = True
        Me.cy2.Text = "匹配浮点数"
        '
        'cy3
        '
        Me.cy3.AutoSize = True
        Me.cy3.Location = New System.Drawing.Point(12, 62)
        Me.cy3.Name = "cy3"
        Me.cy3.Size = New System.Drawing.Size(67, 15)
        Me.cy3.TabIndex = 17
        Me.cy3.TabStop = True
        Me.cy3.Text = "中文字符"
        '
        'cy4
        '
        Me.cy4.AutoSize = True
        Me.cy4.Location = New System.Drawing.Point(94, 62)
        Me.cy4.Name = "cy4"
        Me.cy4.Size = New System.Drawing.Size(82, 15)
        Me.cy4.TabIndex = 18
        Me.cy4.TabStop = True
        Me.cy4.Text = "双字节字符"
        '
        'cy5
        '
        Me.cy5.AutoSize = True
        Me.cy5.Location = New System.Drawing.Point(94, 104)
        Me.cy5.Name = "cy5"
        Me.cy5.Size = New System.Drawing.Size(67, 15)
        Me.cy5.TabIndex = 22
        Me.cy5.TabStop = True
        Me.cy5.Text = "日期格式"
        '
        'cy6
        '
        Me.cy6.AutoSize = True
        Me.cy6.Location = New System.Drawing.Point(12, 104)
        Me.cy6.Name = "cy6"
        Me.cy6.Size = New System.Drawing.Size(52, 15)
        Me.cy6.TabIndex = 21
        Me.cy6.TabStop = True
        Me.cy6.Text = "空白行"
        '
        'cy7
        '
        Me.cy7.AutoSize = True
        Me.cy7.Location = New System.Drawing.Point(193, 21)
        Me.cy7.Name = "cy7"
        Me.cy7.Size = New System.Drawing.Size(85, 15)
        Me.cy7.TabIndex = 20
        Me.cy7.TabStop = True
        Me.cy7.Text = "Email地址 "
        '
        'cy8
        '
        Me.cy8.AutoSize = True
        Me.cy8.Location = New System.Drawing.Point(284, 21)
        Me.cy8.Name = "cy8"
        Me.cy8.Size = New System.Drawing.Size(61, 15)
        Me.cy8.TabIndex = 19
        Me.cy8.TabStop = True
        Me.cy8.Text = "网址URL"
        '
        'cy9
        '
        Me.cy9.AutoSize = True
        Me.cy9.Location = New System.Drawing.Point(369, 21)
        Me.cy9.Name = "cy9"
        Me.cy9.Size = New System.Drawing.Size(53, 15)
        Me.cy9.TabIndex = 26
        Me.cy9.TabStop = True
        Me.cy9.Text = "IP地址"
        '
        'cy10
        '
        Me.cy10.AutoSize = True
        Me.cy10.Location = New System.Drawing.Point(193, 62)
        Me.cy10.Name = "cy10"
        Me.cy10.Size = New System.Drawing.Size(82, 15)
        Me.cy10.TabIndex = 25
        Me.cy10.TabStop = True
        Me.cy10.Text = "国内手机号"
        '
        'cy11
        '
        Me.cy11.AutoSize = True
        Me.cy11.Location = New System.Drawing.Point(284, 62)
        Me.cy11.Name = "cy11"
        Me.cy11.Size = New System.Drawing.Size(67, 15)
        Me.cy11.TabIndex = 24
        Me.cy11.TabStop = True
        Me.cy11.Text = "国内电话"
        '
        'cy12
        '
        Me.cy12.AutoSize = True
        Me.cy12.Location = New System.Drawing.Point(369, 62)
        Me.cy12.Name = "cy12"
        Me.cy12.Size = New System.Drawing.Size(52, 15)
        Me.cy12.TabIndex = 23
        Me.cy12.TabStop = True
        Me.cy12.Text = "身份证"
        '
        'cy13
        '
        Me.cy13.AutoSize = True
        Me.cy13.Location = New System.Drawing.Point(193, 104)
        Me.cy13.Name = "cy13"
        Me.cy13.Size = New System.Drawing.Size(68, 15)
        Me.cy13.TabIndex = 29
        Me.cy13.TabStop = True
        Me.cy13.Text = "腾讯QQ号"
        '
        'cy14
        '
        Me.cy14.AutoSize = True
        Me.cy14.Location = New System.Drawing.Point(284, 104)
        Me.cy14.Name = "cy14"
        Me.cy14.Size = New System.Drawing.Size(67, 15)
        Me.cy14.TabIndex = 28
        Me.cy14.TabStop = True
        Me.cy14.Text = "邮政编码"
        '
        'cy15
        '
        Me.cy15.AutoSize = True
        Me.cy15.Location = New System.Drawing.Point(369, 104)
        Me.cy15.Name = "cy15"
        Me.cy15.Size = New System.Drawing.Size(52, 15)
        Me.cy15.TabIndex = 27
        Me.cy15.TabStop = True
        Me.cy15.Text = "用户名"
        '
        'B_CLR
        '
        Me.B_CLR.Location = New System.Drawing.Point(287, 249)
        Me.B_CLR.Name = "B_CLR"
        Me.B_CLR.Size = New System.Drawing.Size(100, 36)
        Me.B_CLR.TabIndex = 31
        Me.B_CLR.Text = "取消"
        Me.B_CLR.UseVisualStyleBackColor = True
        '
        'B_ENT
        '
        Me.B_ENT.Location = New System.Drawing.Point(43, 249)
        Me.B_ENT.Name = "B_ENT"
        Me.B_ENT.Size = New System.Drawing.Size(100, 36)
        Me.B_ENT.TabIndex = 30
        Me.B_ENT.Text = "确定"
        Me.B_ENT.UseVisualStyleBackColor = True
        '
        'patt1
        '
        Me.patt1.Location = New System.Drawing.Point(117, 147)
        Me.patt1.Margin = New System.Windows.Forms.Padding(4)
        Me.patt1.Multiline = True
        Me.patt1.Name = "patt1"
        Me.patt1.Size = New System.Drawing.Size(304, 63)
        Me.patt1.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 147)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 15)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "正则表达式："
        '
        'RegexCy_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 317)
        Me.Controls.Add(Me.patt1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.B_CLR)
        Me.Controls.Add(Me.B_ENT)
        Me.Controls.Add(Me.cy13)
        Me.Controls.Add(Me.cy14)
        Me.Controls.Add(Me.cy15)
        Me.Controls.Add(Me.cy9)
        Me.Controls.Add(Me.cy10)
        Me.Controls.Add(Me.cy11)
        Me.Controls.Add(Me.cy12)
        Me.Controls.Add(Me.cy5)
        Me.Controls.Add(Me.cy6)
        Me.Controls.Add(Me.cy7)
        Me.Controls.Add(Me.cy8)
        Me.Controls.Add(Me.cy4)
        Me.Controls.Add(Me.cy3)
        Me.Controls.Add(Me.cy2)
        Me.Controls.Add(Me.cy1)
        Me.Name = "RegexCy_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "常用正则表达式"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cy1 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy2 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy3 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy4 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy5 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy6 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy7 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy8 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy9 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy10 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy11 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy12 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy13 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy14 As System.Windows.Forms.LinkLabel
    Friend WithEvents cy15 As System.Windows.Forms.LinkLabel
    Friend WithEvents B_CLR As System.Windows.Forms.Button
    Friend WithEvents B_ENT As System.Windows.Forms.Button
    Friend WithEvents patt1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
