Imports Microsoft.office.Interop

Namespace FormulaGuide
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_NumScope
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

  '注意:  以下过程是 Windows 窗体设计器所必需的
  '可以使用 Windows 窗体设计器修改它。  
  '不要使用代码编辑器修改它。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.TextBox_Formula2 = New FormulaGuide.TextBox_Formula()
    Me.TextBox_Formula1 = New FormulaGuide.TextBox_Formula()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.CtlNum4 = New FormulaGuide.CtlNum()
    Me.Textbox_rng2 = New FormulaGuide.Textbox_rng()
    Me.Label40 = New System.Windows.Forms.Label()
    Me.CtlNum1 = New FormulaGuide.CtlNum()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.CtlNum3 = New FormulaGuide.CtlNum()
    Me.Label33 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Textbox_rng1 = New FormulaGuide.Textbox_rng()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.RadioButton3 = New System.Windows.Forms.RadioButton()
    Me.RadioButton2 = New System.Windows.Forms.RadioButton()
    Me.RadioButton1 = New System.Windows.Forms.RadioButton()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.Button2 = New System.Windows.Forms.Button()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.PictureBox3 = New System.Windows.Forms.PictureBox()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.Label9)
    Me.GroupBox2.Controls.Add(Me.Label10)
    Me.GroupBox2.Controls.Add(Me.Label8)
    Me.GroupBox2.Controls.Add(Me.Label5)
    Me.GroupBox2.Controls.Add(Me.Label7)
    Me.GroupBox2.Controls.Add(Me.Label1)
    Me.GroupBox2.Controls.Add(Me.TextBox_Formula2)
    Me.GroupBox2.Controls.Add(Me.TextBox_Formula1)
    Me.GroupBox2.Controls.Add(Me.Label2)
    Me.GroupBox2.Controls.Add(Me.Label6)
    Me.GroupBox2.Controls.Add(Me.CtlNum4)
    Me.GroupBox2.Controls.Add(Me.Textbox_rng2)
    Me.GroupBox2.Controls.Add(Me.Label40)
    Me.GroupBox2.Controls.Add(Me.CtlNum1)
    Me.GroupBox2.Controls.Add(Me.Label3)
    Me.GroupBox2.Controls.Add(Me.Label20)
    Me.GroupBox2.Controls.Add(Me.CtlNum3)
    Me.GroupBox2.Controls.Add(Me.Label33)
    Me.GroupBox2.Controls.Add(Me.Label4)
    Me.GroupBox2.Controls.Add(Me.Textbox_rng1)
    Me.GroupBox2.Location = New System.Drawing.Point(23, 216)
    Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
    Me.GroupBox2.Size = New System.Drawing.Size(660, 196)
    Me.GroupBox2.TabIndex = 14
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "编辑公式"
    '
    'Label9
    '
    Me.Label9.ForeColor = System.Drawing.Color.DarkGreen
    Me.Label9.Image = My.Resources.Resources.info
    Me.Label9.Location = New System.Drawing.Point(458, 76)
    Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(23, 19)
    Me.Label9.TabIndex = 49
    Me.Label9.Text = "  "
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.ForeColor = System.Drawing.Color.DarkGreen
    Me.Label10.Location = New System.Drawing.Point(481, 78)
    Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(169, 15)
    Me.Label10.TabIndex = 48
    Me.Label10.Text = "例如,起始:60 结束:100"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(511, 80)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(0, 15)
    Me.Label8.TabIndex = 47
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(291, 80)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(15, 15)
    Me.Label5.TabIndex = 46
    Me.Label5.Text = "~"
    '
    'Label7
    '
    Me.Label7.ForeColor = System.Drawing.Color.DarkGreen
    Me.Label7.Image = My.Resources.Resources.info
    Me.Label7.Location = New System.Drawing.Point(153, 104)
    Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(23, 19)
    Me.Label7.TabIndex = 45
    Me.Label7.Text = "  "
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.ForeColor = System.Drawing.Color.DarkGreen
    Me.Label1.Location = New System.Drawing.Point(177, 108)
    Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(427, 15)
    Me.Label1.TabIndex = 44
    Me.Label1.Text = "选择一个单元格或者输入一个数字。起始和结束不可同时为空。"
    '
    'TextBox_Formula2
    '
    Me.TextBox_Formula2.Location = New System.Drawing.Point(313, 74)
    Me.TextBox_Formula2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
    Me.TextBox_Formula2.myIsExp = False
    Me.TextBox_Formula2.myText = ""
    Me.TextBox_Formula2.Name = "TextBox_Formula2"
    Me.TextBox_Formula2.Size = New System.Drawing.Size(123, 26)
    Me.TextBox_Formula2.TabIndex = 43
    '
    'TextBox_Formula1
    '
    Me.TextBox_Formula1.Location = New System.Drawing.Point(156, 74)
    Me.TextBox_Formula1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
    Me.TextBox_Formula1.myIsExp = False
    Me.TextBox_Formula1.myText = ""
    Me.TextBox_Formula1.Name = "TextBox_Formula1"
    Me.TextBox_Formula1.Size = New System.Drawing.Size(128, 26)
    Me.TextBox_Formula1.TabIndex = 42
    '
    'Label2
    '
    Me.Label2.ForeColor = System.Drawing.Color.DarkGreen
    Me.Label2.Image = My.Resources.Resources.info
    Me.Label2.Location = New System.Drawing.Point(435, 150)
    Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(23, 19)
    Me.Label2.TabIndex = 41
    Me.Label2.Text = "  "
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.ForeColor = System.Drawing.Color.DarkGreen
    Me.Label6.Location = New System.Drawing.Point(459, 154)
    Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(188, 15)
    Me.Label6.TabIndex = 38
    Me.Label6.Text = "选择一个单元格。如图中E5"
    '
    'CtlNum4
    '
    Me.CtlNum4.BackColor = System.Drawing.Color.Transparent
    Me.CtlNum4.Location = New System.Drawing.Point(27, 147)
    Me.CtlNum4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.CtlNum4.myIsOptional = False
    Me.CtlNum4.Name = "CtlNum4"
    Me.CtlNum4.Size = New System.Drawing.Size(27, 29)
    Me.CtlNum4.TabIndex = 37
    Me.CtlNum4.Text = "="
    '
    'Textbox_rng2
    '
    Me.Textbox_rng2.Location = New System.Drawing.Point(156, 148)
    Me.Textbox_rng2.Margin = New System.Windows.Forms.Padding(5)
    Me.Textbox_rng2.myPromp = "选择单元格"
    Me.Textbox_rng2.myTitle = "在Excel中选取"
    Me.Textbox_rng2.Name = "Textbox_rng2"
    Me.Textbox_rng2.Size = New System.Drawing.Size(212, 26)
    Me.Textbox_rng2.TabIndex = 34
    '
    'Label40
    '
    Me.Label40.AutoSize = True
    Me.Label40.Location = New System.Drawing.Point(64, 154)
    Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label40.Name = "Label40"
    Me.Label40.Size = New System.Drawing.Size(82, 15)
    Me.Label40.TabIndex = 33
    Me.Label40.Text = "结果存放："
    '
    'CtlNum1
    '
    Me.CtlNum1.BackColor = System.Drawing.Color.Transparent
    Me.CtlNum1.Location = New System.Drawing.Point(27, 74)
    Me.CtlNum1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.CtlNum1.myIsOptional = False
    Me.CtlNum1.Name = "CtlNum1"
    Me.CtlNum1.Size = New System.Drawing.Size(27, 29)
    Me.CtlNum1.TabIndex = 32
    Me.CtlNum1.Text = "2"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(61, 80)
    Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(82, 15)
    Me.Label3.TabIndex = 31
    Me.Label3.Text = "条件范围："
    '
    'Label20
    '
    Me.Label20.ForeColor = System.Drawing.Color.DarkGreen
    Me.Label20.Image = My.Resources.Resources.info
    Me.Label20.Location = New System.Drawing.Point(435, 34)
    Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(23, 19)
    Me.Label20.TabIndex = 29
    Me.Label20.Text = "  "
    '
    'CtlNum3
    '
    Me.CtlNum3.BackColor = System.Drawing.Color.Transparent
    Me.CtlNum3.Location = New System.Drawing.Point(27, 34)
    Me.CtlNum3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.CtlNum3.myIsOptional = False
    Me.CtlNum3.Name = "CtlNum3"
    Me.CtlNum3.Size = New System.Drawing.Size(27, 29)
    Me.CtlNum3.TabIndex = 28
    Me.CtlNum3.Text = "1"
    '
    'Label33
    '
    Me.Label33.AutoSize = True
    Me.Label33.Location = New System.Drawing.Point(61, 40)
    Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label33.Name = "Label33"
    Me.Label33.Size = New System.Drawing.Size(82, 15)
    Me.Label33.TabIndex = 27
    Me.Label33.Text = "条件区域："
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.ForeColor = System.Drawing.Color.DarkGreen
    Me.Label4.Location = New System.Drawing.Point(458, 36)
    Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(197, 15)
    Me.Label4.TabIndex = 25
    Me.Label4.Text = "选择一个区域。如图中B2-B5"
    '
    'Textbox_rng1
    '
    Me.Textbox_rng1.Location = New System.Drawing.Point(156, 35)
    Me.Textbox_rng1.Margin = New System.Windows.Forms.Padding(5)
    Me.Textbox_rng1.myPromp = "选择单元格"
    Me.Textbox_rng1.myTitle = "在Excel中选取"
    Me.Textbox_rng1.Name = "Textbox_rng1"
    Me.Textbox_rng1.Size = New System.Drawing.Size(212, 26)
    Me.Textbox_rng1.TabIndex = 0
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.RadioButton3)
    Me.GroupBox3.Controls.Add(Me.RadioButton2)
    Me.GroupBox3.Controls.Add(Me.RadioButton1)
    Me.GroupBox3.Location = New System.Drawing.Point(23, 420)
    Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
    Me.GroupBox3.Size = New System.Drawing.Size(660, 66)
    Me.GroupBox3.TabIndex = 27
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "选项"
    '
    'RadioButton3
    '
    Me.RadioButton3.AutoSize = True
    Me.RadioButton3.Location = New System.Drawing.Point(241, 31)
    Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4)
    Me.RadioButton3.Name = "RadioButton3"
    Me.RadioButton3.Size = New System.Drawing.Size(88, 19)
    Me.RadioButton3.TabIndex = 2
    Me.RadioButton3.Text = "求平均数"
    Me.RadioButton3.UseVisualStyleBackColor = True
    '
    'RadioButton2
    '
    Me.RadioButton2.AutoSize = True
    Me.RadioButton2.Location = New System.Drawing.Point(139, 31)
    Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
    Me.RadioButton2.Name = "RadioButton2"
    Me.RadioButton2.Size = New System.Drawing.Size(73, 19)
    Me.RadioButton2.TabIndex = 1
    Me.RadioButton2.Text = "求个数"
    Me.RadioButton2.UseVisualStyleBackColor = True
    '
    'RadioButton1
    '
    Me.RadioButton1.AutoSize = True
    Me.RadioButton1.Checked = True
    Me.RadioButton1.Location = New System.Drawing.Point(36, 31)
    Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
    Me.RadioButton1.Name = "RadioButton1"
    Me.RadioButton1.Size = New System.Drawing.Size(58, 19)
    Me.RadioButton1.TabIndex = 0
    Me.RadioButton1.TabStop = True
    Me.RadioButton1.Text = "求和"
    Me.RadioButton1.UseVisualStyleBackColor = True
    '
    'Button1
    '
    Me.Button1.Location = New System.Drawing.Point(59, 494)
    Me.Button1.Margin = New System.Windows.Forms.Padding(4)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(100, 38)
    Me.Button1.TabIndex = 29
    Me.Button1.Text = "确定"
    Me.Button1.UseVisualStyleBackColor = True
    '
    'Button2
    '
    Me.Button2.Location = New System.Drawing.Point(501, 494)
    Me.Button2.Margin = New System.Windows.Forms.Padding(4)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(100, 38)
    Me.Button2.TabIndex = 30
    Me.Button2.Text = "取消"
    Me.Button2.UseVisualStyleBackColor = True
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.PictureBox3)
    Me.GroupBox4.Location = New System.Drawing.Point(23, 9)
    Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
    Me.GroupBox4.Size = New System.Drawing.Size(660, 190)
    Me.GroupBox4.TabIndex = 32
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "示例"
    '
    'PictureBox3
    '
    Me.PictureBox3.Image = My.Resources.Resources.NumScope
    Me.PictureBox3.Location = New System.Drawing.Point(12, 22)
    Me.PictureBox3.Margin = New System.Windows.Forms.Padding(4)
    Me.PictureBox3.Name = "PictureBox3"
    Me.PictureBox3.Size = New System.Drawing.Size(640, 161)
    Me.PictureBox3.TabIndex = 0
    Me.PictureBox3.TabStop = False
    '
    'Form_NumScope
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(696, 542)
    Me.Controls.Add(Me.GroupBox4)
    Me.Controls.Add(Me.Button2)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.GroupBox3)
    Me.Controls.Add(Me.GroupBox2)
    Me.Margin = New System.Windows.Forms.Padding(4)
    Me.Name = "Form_NumScope"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "数字范围统计"
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.GroupBox4.ResumeLayout(False)
    CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Textbox_rng1 As Textbox_rng
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
  Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
  Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents Button2 As System.Windows.Forms.Button
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
  Friend WithEvents CtlNum3 As CtlNum
  Friend WithEvents Label33 As System.Windows.Forms.Label
  Friend WithEvents CtlNum1 As CtlNum
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents CtlNum4 As CtlNum
  Friend WithEvents Textbox_rng2 As Textbox_rng
  Friend WithEvents Label40 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents TextBox_Formula2 As TextBox_Formula
  Friend WithEvents TextBox_Formula1 As TextBox_Formula
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
End Namespace
