Namespace FormulaGuide
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Text_Replace
    Inherits MyForm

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
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CtlNum1 = New FormulaGuide.CtlNum()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Textbox_rng1 = New FormulaGuide.Textbox_rng()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.CtlNum2 = New FormulaGuide.CtlNum()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Formula1 = New FormulaGuide.TextBox_Formula()
        Me.CtlNum3 = New FormulaGuide.CtlNum()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Formula2 = New FormulaGuide.TextBox_Formula()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.CtlNum4 = New FormulaGuide.CtlNum()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_Num1 = New FormulaGuide.TextBox_Num()
        Me.CtlNum5 = New FormulaGuide.CtlNum()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_Num2 = New FormulaGuide.TextBox_Num()
        Me.CtlNum6 = New FormulaGuide.CtlNum()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_Formula3 = New FormulaGuide.TextBox_Formula()
        Me.CtlNum7 = New FormulaGuide.CtlNum()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Textbox_rng3 = New FormulaGuide.Textbox_rng()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(300, 294)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 40)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(57, 294)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 40)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CtlNum1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Textbox_rng1)
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.CtlNum7)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Textbox_rng3)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(420, 268)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "编辑公式"
        '
        'CtlNum1
        '
        Me.CtlNum1.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum1.Location = New System.Drawing.Point(15, 28)
        Me.CtlNum1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum1.myIsOptional = False
        Me.CtlNum1.Name = "CtlNum1"
        Me.CtlNum1.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum1.TabIndex = 101
        Me.CtlNum1.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 34)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 15)
        Me.Label1.TabIndex = 201
        Me.Label1.Text = "文本单元格："
        '
        'Textbox_rng1
        '
        Me.Textbox_rng1.Location = New System.Drawing.Point(150, 30)
        Me.Textbox_rng1.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng1.myPromp = "选择单元格"
        Me.Textbox_rng1.myTitle = "在Excel中选取"
        Me.Textbox_rng1.Name = "Textbox_rng1"
        Me.Textbox_rng1.Size = New System.Drawing.Size(220, 26)
        Me.Textbox_rng1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(15, 64)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(390, 152)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.CtlNum2)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TextBox_Formula1)
        Me.TabPage1.Controls.Add(Me.CtlNum3)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TextBox_Formula2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(382, 123)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "按内容"
        '
        'CtlNum2
        '
        Me.CtlNum2.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum2.Location = New System.Drawing.Point(8, 8)
        Me.CtlNum2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum2.myIsOptional = False
        Me.CtlNum2.Name = "CtlNum2"
        Me.CtlNum2.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum2.TabIndex = 102
        Me.CtlNum2.Text = "2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(41, 14)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 15)
        Me.Label2.TabIndex = 202
        Me.Label2.Text = "原文本："
        '
        'TextBox_Formula1
        '
        Me.TextBox_Formula1.Location = New System.Drawing.Point(143, 10)
        Me.TextBox_Formula1.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox_Formula1.myIsExp = False
        Me.TextBox_Formula1.myText = ""
        Me.TextBox_Formula1.Name = "TextBox_Formula1"
        Me.TextBox_Formula1.Size = New System.Drawing.Size(220, 25)
        Me.TextBox_Formula1.TabIndex = 2
        '
        'CtlNum3
        '
        Me.CtlNum3.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum3.Location = New System.Drawing.Point(8, 44)
        Me.CtlNum3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum3.myIsOptional = False
        Me.CtlNum3.Name = "CtlNum3"
        Me.CtlNum3.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum3.TabIndex = 103
        Me.CtlNum3.Text = "3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(41, 50)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "替换为："
        '
        'TextBox_Formula2
        '
        Me.TextBox_Formula2.Location = New System.Drawing.Point(143, 46)
        Me.TextBox_Formula2.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox_Formula2.myIsExp = False
        Me.TextBox_Formula2.myText = ""
        Me.TextBox_Formula2.Name = "TextBox_Formula2"
        Me.TextBox_Formula2.Size = New System.Drawing.Size(220, 25)
        Me.TextBox_Formula2.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.CtlNum4)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.TextBox_Num1)
        Me.TabPage2.Controls.Add(Me.CtlNum5)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.TextBox_Num2)
        Me.TabPage2.Controls.Add(Me.CtlNum6)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.TextBox_Formula3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(382, 123)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "按位置"
        '
        'CtlNum4
        '
        Me.CtlNum4.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum4.Location = New System.Drawing.Point(8, 8)
        Me.CtlNum4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum4.myIsOptional = False
        Me.CtlNum4.Name = "CtlNum4"
        Me.CtlNum4.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum4.TabIndex = 104
        Me.CtlNum4.Text = "2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(41, 14)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 204
        Me.Label4.Text = "开始位置："
        '
        'TextBox_Num1
        '
        Me.TextBox_Num1.Location = New System.Drawing.Point(143, 10)
        Me.TextBox_Num1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Num1.MaxValue = 65535
        Me.TextBox_Num1.MinValue = 1
        Me.TextBox_Num1.Name = "TextBox_Num1"
        Me.TextBox_Num1.Size = New System.Drawing.Size(100, 25)
        Me.TextBox_Num1.TabIndex = 4
        '
        'CtlNum5
        '
        Me.CtlNum5.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum5.Location = New System.Drawing.Point(8, 44)
        Me.CtlNum5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum5.myIsOptional = False
        Me.CtlNum5.Name = "CtlNum5"
        Me.CtlNum5.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum5.TabIndex = 105
        Me.CtlNum5.Text = "3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(41, 50)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.TabIndex = 205
        Me.Label5.Text = "替换个数："
        '
        'TextBox_Num2
        '
        Me.TextBox_Num2.Location = New System.Drawing.Point(143, 46)
        Me.TextBox_Num2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Num2.MaxValue = 65535
        Me.TextBox_Num2.MinValue = 1
        Me.TextBox_Num2.Name = "TextBox_Num2"
        Me.TextBox_Num2.Size = New System.Drawing.Size(100, 25)
        Me.TextBox_Num2.TabIndex = 5
        '
        'CtlNum6
        '
        Me.CtlNum6.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum6.Location = New System.Drawing.Point(8, 80)
        Me.CtlNum6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum6.myIsOptional = False
        Me.CtlNum6.Name = "CtlNum6"
        Me.CtlNum6.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum6.TabIndex = 106
        Me.CtlNum6.Text = "4"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(41, 86)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 15)
        Me.Label6.TabIndex = 206
        Me.Label6.Text = "替换为："
        '
        'TextBox_Formula3
        '
        Me.TextBox_Formula3.Location = New System.Drawing.Point(143, 82)
        Me.TextBox_Formula3.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox_Formula3.myIsExp = False
        Me.TextBox_Formula3.myText = ""
        Me.TextBox_Formula3.Name = "TextBox_Formula3"
        Me.TextBox_Formula3.Size = New System.Drawing.Size(220, 25)
        Me.TextBox_Formula3.TabIndex = 6
        '
        'CtlNum7
        '
        Me.CtlNum7.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum7.Location = New System.Drawing.Point(15, 224)
        Me.CtlNum7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum7.myIsOptional = False
        Me.CtlNum7.Name = "CtlNum7"
        Me.CtlNum7.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum7.TabIndex = 107
        Me.CtlNum7.Text = "="
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(48, 230)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 15)
        Me.Label7.TabIndex = 207
        Me.Label7.Text = "公式存放到："
        '
        'Textbox_rng3
        '
        Me.Textbox_rng3.Location = New System.Drawing.Point(150, 226)
        Me.Textbox_rng3.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng3.myPromp = "选择单元格"
        Me.Textbox_rng3.myTitle = "在Excel中选取"
        Me.Textbox_rng3.Name = "Textbox_rng3"
        Me.Textbox_rng3.Size = New System.Drawing.Size(220, 26)
        Me.Textbox_rng3.TabIndex = 7
        '
        'Form_Text_Replace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 348)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_Text_Replace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "替换文本"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CtlNum1 As FormulaGuide.CtlNum
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng1 As FormulaGuide.Textbox_rng
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents CtlNum2 As FormulaGuide.CtlNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula1 As FormulaGuide.TextBox_Formula
    Friend WithEvents CtlNum3 As FormulaGuide.CtlNum
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula2 As FormulaGuide.TextBox_Formula
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents CtlNum4 As FormulaGuide.CtlNum
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Num1 As FormulaGuide.TextBox_Num
    Friend WithEvents CtlNum5 As FormulaGuide.CtlNum
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Num2 As FormulaGuide.TextBox_Num
    Friend WithEvents CtlNum6 As FormulaGuide.CtlNum
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula3 As FormulaGuide.TextBox_Formula
    Friend WithEvents CtlNum7 As FormulaGuide.CtlNum
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng3 As FormulaGuide.Textbox_rng
End Class
End Namespace
