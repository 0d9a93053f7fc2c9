Namespace FormulaGuide
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Logic_IfError
    Inherits FormulaGuide.MyForm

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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CtlNum4 = New FormulaGuide.CtlNum
        Me.CtlNum2 = New FormulaGuide.CtlNum
        Me.CtlNum1 = New FormulaGuide.CtlNum
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox_Formula1 = New FormulaGuide.TextBox_Formula
        Me.Label10 = New System.Windows.Forms.Label
        Me.Textbox_rng1 = New FormulaGuide.Textbox_rng
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Textbox_rng3 = New FormulaGuide.Textbox_rng
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PictureBox3)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 12)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(791, 198)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "示例"
        '
        'PictureBox3
        '
        Me.PictureBox3.ErrorImage = My.Resources.Resources.lgNullCell
        Me.PictureBox3.Image = My.Resources.Resources.lgiferror
        Me.PictureBox3.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(764, 166)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(652, 461)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 40)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(52, 461)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 40)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CtlNum4)
        Me.GroupBox1.Controls.Add(Me.CtlNum2)
        Me.GroupBox1.Controls.Add(Me.CtlNum1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.TextBox_Formula1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Textbox_rng1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Textbox_rng3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 218)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(791, 234)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "编辑公式"
        '
        'CtlNum4
        '
        Me.CtlNum4.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum4.Location = New System.Drawing.Point(5, 185)
        Me.CtlNum4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum4.myIsOptional = False
        Me.CtlNum4.Name = "CtlNum4"
        Me.CtlNum4.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum4.TabIndex = 52
        Me.CtlNum4.Text = "="
        '
        'CtlNum2
        '
        Me.CtlNum2.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum2.Location = New System.Drawing.Point(5, 81)
        Me.CtlNum2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum2.myIsOptional = False
        Me.CtlNum2.Name = "CtlNum2"
        Me.CtlNum2.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum2.TabIndex = 50
        Me.CtlNum2.Text = "2"
        '
        'CtlNum1
        '
        Me.CtlNum1.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum1.Location = New System.Drawing.Point(5, 38)
        Me.CtlNum1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum1.myIsOptional = False
        Me.CtlNum1.Name = "CtlNum1"
        Me.CtlNum1.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum1.TabIndex = 49
        Me.CtlNum1.Text = "1"
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label13.Image = My.Resources.Resources.info
        Me.Label13.Location = New System.Drawing.Point(437, 190)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 19)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "  "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label14.Location = New System.Drawing.Point(461, 192)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(127, 15)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "请选择一个单元格"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label11.Image = My.Resources.Resources.info
        Me.Label11.Location = New System.Drawing.Point(437, 40)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 19)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "  "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label12.Location = New System.Drawing.Point(461, 42)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(127, 15)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "请选择一个单元格"
        '
        'TextBox_Formula1
        '
        Me.TextBox_Formula1.Location = New System.Drawing.Point(124, 82)
        Me.TextBox_Formula1.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox_Formula1.myIsExp = True
        Me.TextBox_Formula1.myText = ""
        Me.TextBox_Formula1.Name = "TextBox_Formula1"
        Me.TextBox_Formula1.Size = New System.Drawing.Size(307, 26)
        Me.TextBox_Formula1.TabIndex = 43
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(316, 42)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 15)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "的公式错误"
        '
        'Textbox_rng1
        '
        Me.Textbox_rng1.Location = New System.Drawing.Point(127, 36)
        Me.Textbox_rng1.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng1.myPromp = "选择一个单元格"
        Me.Textbox_rng1.myTitle = "在Excel中选取"
        Me.Textbox_rng1.Name = "Textbox_rng1"
        Me.Textbox_rng1.Size = New System.Drawing.Size(184, 26)
        Me.Textbox_rng1.TabIndex = 41
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label8.Image = My.Resources.Resources.info
        Me.Label8.Location = New System.Drawing.Point(437, 85)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 19)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "  "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Silver
        Me.Label6.Location = New System.Drawing.Point(35, 155)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(519, 15)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "________________________________________________________________"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label5.Location = New System.Drawing.Point(461, 86)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(292, 15)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "可输入数字、文本。点击按钮可设置表达式"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 42)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 15)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "如果"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 86)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "那么得到"
        '
        'Textbox_rng3
        '
        Me.Textbox_rng3.Location = New System.Drawing.Point(155, 189)
        Me.Textbox_rng3.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng3.myPromp = "选择单元格"
        Me.Textbox_rng3.myTitle = "在Excel中选取"
        Me.Textbox_rng3.Name = "Textbox_rng3"
        Me.Textbox_rng3.Size = New System.Drawing.Size(195, 30)
        Me.Textbox_rng3.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 192)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 15)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "公式存放到："
        '
        'Form_Logic_IfError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 514)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_Logic_IfError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "判断公式是否错误"
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CtlNum4 As FormulaGuide.CtlNum
    Friend WithEvents CtlNum2 As FormulaGuide.CtlNum
    Friend WithEvents CtlNum1 As FormulaGuide.CtlNum
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula1 As FormulaGuide.TextBox_Formula
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng1 As FormulaGuide.Textbox_rng
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng3 As FormulaGuide.Textbox_rng
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
End Namespace
