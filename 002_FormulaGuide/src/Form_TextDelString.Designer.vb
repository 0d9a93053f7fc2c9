Namespace FormulaGuide
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_TextDelString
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CtlNum4 = New FormulaGuide.CtlNum()
        Me.CtlNum2 = New FormulaGuide.CtlNum()
        Me.CtlNum1 = New FormulaGuide.CtlNum()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox_Formula1 = New FormulaGuide.TextBox_Formula()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Textbox_rng1 = New FormulaGuide.Textbox_rng()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Textbox_rng3 = New FormulaGuide.Textbox_rng()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rd2 = New System.Windows.Forms.RadioButton()
        Me.TextBox_Num1 = New FormulaGuide.TextBox_Num()
        Me.rd1 = New System.Windows.Forms.RadioButton()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox_Num2 = New FormulaGuide.TextBox_Num()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CtlNum3 = New FormulaGuide.CtlNum()
        Me.Textbox_rng4 = New FormulaGuide.Textbox_rng()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.CtlNum5 = New FormulaGuide.CtlNum()
        Me.CtlNum6 = New FormulaGuide.CtlNum()
        Me.Textbox_rng2 = New FormulaGuide.Textbox_rng()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CtlNum10 = New FormulaGuide.CtlNum()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox_Num5 = New FormulaGuide.TextBox_Num()
        Me.rd5 = New System.Windows.Forms.RadioButton()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.rdLastPos = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox_Num6 = New FormulaGuide.TextBox_Num()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.rd6 = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox_Num4 = New FormulaGuide.TextBox_Num()
        Me.rd4 = New System.Windows.Forms.RadioButton()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CtlNum7 = New FormulaGuide.CtlNum()
        Me.CtlNum8 = New FormulaGuide.CtlNum()
        Me.CtlNum9 = New FormulaGuide.CtlNum()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox_Formula3 = New FormulaGuide.TextBox_Formula()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Textbox_rng5 = New FormulaGuide.Textbox_rng()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Textbox_rng6 = New FormulaGuide.Textbox_rng()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(17, 15)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(832, 520)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(824, 491)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "删除左边"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PictureBox3)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 12)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(791, 198)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "示例"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.left
        Me.PictureBox3.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(764, 166)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(656, 432)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 40)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(56, 432)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 40)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.CtlNum4)
        Me.GroupBox1.Controls.Add(Me.CtlNum2)
        Me.GroupBox1.Controls.Add(Me.CtlNum1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.TextBox_Formula1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Textbox_rng1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Textbox_rng3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 218)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(791, 188)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "编辑公式"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label3.Location = New System.Drawing.Point(411, 34)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(202, 15)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "输入数字，或设置一个表达式"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label2.Location = New System.Drawing.Point(131, 34)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 15)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "选择一个单元格"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(603, 66)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 15)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "个字符"
        '
        'CtlNum4
        '
        Me.CtlNum4.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum4.Location = New System.Drawing.Point(8, 134)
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
        Me.CtlNum2.Location = New System.Drawing.Point(377, 28)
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
        Me.CtlNum1.Location = New System.Drawing.Point(103, 28)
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
        Me.Label13.Location = New System.Drawing.Point(440, 139)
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
        Me.Label14.Location = New System.Drawing.Point(464, 141)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 15)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "选择一个单元格"
        '
        'TextBox_Formula1
        '
        Me.TextBox_Formula1.Location = New System.Drawing.Point(387, 61)
        Me.TextBox_Formula1.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox_Formula1.myIsExp = False
        Me.TextBox_Formula1.myText = "2"
        Me.TextBox_Formula1.Name = "TextBox_Formula1"
        Me.TextBox_Formula1.Size = New System.Drawing.Size(208, 26)
        Me.TextBox_Formula1.TabIndex = 43
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(321, 68)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 15)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "左边的"
        '
        'Textbox_rng1
        '
        Me.Textbox_rng1.Location = New System.Drawing.Point(103, 61)
        Me.Textbox_rng1.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng1.myPromp = "选择一个单元格"
        Me.Textbox_rng1.myTitle = "在Excel中选取"
        Me.Textbox_rng1.Name = "Textbox_rng1"
        Me.Textbox_rng1.Size = New System.Drawing.Size(208, 26)
        Me.Textbox_rng1.TabIndex = 41
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Silver
        Me.Label6.Location = New System.Drawing.Point(33, 100)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(519, 15)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "________________________________________________________________"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 65)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 15)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "删除"
        '
        'Textbox_rng3
        '
        Me.Textbox_rng3.Location = New System.Drawing.Point(157, 138)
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
        Me.Label4.Location = New System.Drawing.Point(37, 141)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 15)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "公式存放到："
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(824, 491)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "删除中间"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(808, 105)
        Me.GroupBox2.TabIndex = 68
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "示例"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.RichTextBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.RichTextBox1)
        Me.Panel1.Location = New System.Drawing.Point(9, 26)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(791, 69)
        Me.Panel1.TabIndex = 0
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.Color.White
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox2.Location = New System.Drawing.Point(405, 11)
        Me.RichTextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(294, 50)
        Me.RichTextBox2.TabIndex = 2
        Me.RichTextBox2.Text = "示例文本"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.arrow_right_24
        Me.PictureBox1.Location = New System.Drawing.Point(337, 13)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(43, 40)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(15, 11)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(292, 48)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = "示例文本"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(618, 434)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(97, 38)
        Me.Button3.TabIndex = 66
        Me.Button3.Text = "退出"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.White
        Me.GroupBox4.Controls.Add(Me.GroupBox8)
        Me.GroupBox4.Controls.Add(Me.CtlNum3)
        Me.GroupBox4.Controls.Add(Me.Textbox_rng4)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.CtlNum5)
        Me.GroupBox4.Controls.Add(Me.CtlNum6)
        Me.GroupBox4.Controls.Add(Me.Textbox_rng2)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.CtlNum10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.GroupBox7)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 121)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(808, 305)
        Me.GroupBox4.TabIndex = 67
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "编辑公式"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rd2)
        Me.GroupBox8.Controls.Add(Me.TextBox_Num1)
        Me.GroupBox8.Controls.Add(Me.rd1)
        Me.GroupBox8.Controls.Add(Me.ComboBox1)
        Me.GroupBox8.Controls.Add(Me.TextBox2)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.TextBox_Num2)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Location = New System.Drawing.Point(56, 58)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(744, 76)
        Me.GroupBox8.TabIndex = 107
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "起始"
        '
        'rd2
        '
        Me.rd2.AutoSize = True
        Me.rd2.Location = New System.Drawing.Point(303, 36)
        Me.rd2.Name = "rd2"
        Me.rd2.Size = New System.Drawing.Size(17, 16)
        Me.rd2.TabIndex = 23
        Me.rd2.TabStop = True
        Me.rd2.UseVisualStyleBackColor = True
        '
        'TextBox_Num1
        '
        Me.TextBox_Num1.Location = New System.Drawing.Point(122, 31)
        Me.TextBox_Num1.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox_Num1.MaxValue = 65535
        Me.TextBox_Num1.MinValue = 1
        Me.TextBox_Num1.Name = "TextBox_Num1"
        Me.TextBox_Num1.Size = New System.Drawing.Size(107, 26)
        Me.TextBox_Num1.TabIndex = 22
        '
        'rd1
        '
        Me.rd1.AutoSize = True
        Me.rd1.Checked = True
        Me.rd1.Location = New System.Drawing.Point(11, 33)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(103, 19)
        Me.rd1.TabIndex = 0
        Me.rd1.TabStop = True
        Me.rd1.Text = "指定位置："
        Me.rd1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"正数", "倒数"})
        Me.ComboBox1.Location = New System.Drawing.Point(327, 34)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(85, 23)
        Me.ComboBox1.TabIndex = 10
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(622, 33)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(105, 25)
        Me.TextBox2.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(551, 37)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 15)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "个文本："
        '
        'TextBox_Num2
        '
        Me.TextBox_Num2.Location = New System.Drawing.Point(444, 32)
        Me.TextBox_Num2.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox_Num2.MaxValue = 65535
        Me.TextBox_Num2.MinValue = 1
        Me.TextBox_Num2.Name = "TextBox_Num2"
        Me.TextBox_Num2.Size = New System.Drawing.Size(107, 26)
        Me.TextBox_Num2.TabIndex = 12
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(416, 37)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(22, 15)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "第"
        '
        'CtlNum3
        '
        Me.CtlNum3.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum3.Location = New System.Drawing.Point(21, 262)
        Me.CtlNum3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum3.myIsOptional = False
        Me.CtlNum3.Name = "CtlNum3"
        Me.CtlNum3.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum3.TabIndex = 106
        Me.CtlNum3.Text = "="
        '
        'Textbox_rng4
        '
        Me.Textbox_rng4.Location = New System.Drawing.Point(152, 265)
        Me.Textbox_rng4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Textbox_rng4.myPromp = "选择单元格"
        Me.Textbox_rng4.myTitle = "在Excel中选取"
        Me.Textbox_rng4.Name = "Textbox_rng4"
        Me.Textbox_rng4.Size = New System.Drawing.Size(176, 26)
        Me.Textbox_rng4.TabIndex = 105
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label11.Image = My.Resources.Resources.info
        Me.Label11.Location = New System.Drawing.Point(357, 270)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 19)
        Me.Label11.TabIndex = 104
        Me.Label11.Text = "  "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label12.Location = New System.Drawing.Point(382, 275)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(127, 15)
        Me.Label12.TabIndex = 103
        Me.Label12.Text = "选择一个单元格。"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(64, 270)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(82, 15)
        Me.Label40.TabIndex = 102
        Me.Label40.Text = "结果存放："
        '
        'CtlNum5
        '
        Me.CtlNum5.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum5.Location = New System.Drawing.Point(21, 144)
        Me.CtlNum5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum5.myIsOptional = False
        Me.CtlNum5.Name = "CtlNum5"
        Me.CtlNum5.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum5.TabIndex = 101
        Me.CtlNum5.Text = "3"
        '
        'CtlNum6
        '
        Me.CtlNum6.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum6.Location = New System.Drawing.Point(21, 58)
        Me.CtlNum6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum6.myIsOptional = False
        Me.CtlNum6.Name = "CtlNum6"
        Me.CtlNum6.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum6.TabIndex = 99
        Me.CtlNum6.Text = "2"
        '
        'Textbox_rng2
        '
        Me.Textbox_rng2.Location = New System.Drawing.Point(124, 23)
        Me.Textbox_rng2.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng2.myPromp = "选择单元格"
        Me.Textbox_rng2.myTitle = "在Excel中选取"
        Me.Textbox_rng2.Name = "Textbox_rng2"
        Me.Textbox_rng2.Size = New System.Drawing.Size(195, 30)
        Me.Textbox_rng2.TabIndex = 98
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label7.Image = My.Resources.Resources.info
        Me.Label7.Location = New System.Drawing.Point(353, 25)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 19)
        Me.Label7.TabIndex = 97
        Me.Label7.Text = "  "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label8.Location = New System.Drawing.Point(377, 27)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 15)
        Me.Label8.TabIndex = 96
        Me.Label8.Text = "选择一个单元格"
        '
        'CtlNum10
        '
        Me.CtlNum10.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum10.Location = New System.Drawing.Point(21, 25)
        Me.CtlNum10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum10.myIsOptional = False
        Me.CtlNum10.Name = "CtlNum10"
        Me.CtlNum10.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum10.TabIndex = 95
        Me.CtlNum10.Text = "1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(63, 29)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 15)
        Me.Label9.TabIndex = 94
        Me.Label9.Text = "文本："
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.White
        Me.GroupBox7.Controls.Add(Me.CheckBox1)
        Me.GroupBox7.Controls.Add(Me.TextBox_Num5)
        Me.GroupBox7.Controls.Add(Me.rd5)
        Me.GroupBox7.Controls.Add(Me.ComboBox3)
        Me.GroupBox7.Controls.Add(Me.rdLastPos)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.TextBox_Num6)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.ComboBox2)
        Me.GroupBox7.Controls.Add(Me.TextBox6)
        Me.GroupBox7.Controls.Add(Me.rd6)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.TextBox_Num4)
        Me.GroupBox7.Controls.Add(Me.rd4)
        Me.GroupBox7.Location = New System.Drawing.Point(56, 144)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(744, 108)
        Me.GroupBox7.TabIndex = 62
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "终止"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(602, 13)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox1.TabIndex = 67
        Me.CheckBox1.Text = "包括这两个文本"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'TextBox_Num5
        '
        Me.TextBox_Num5.Location = New System.Drawing.Point(122, 69)
        Me.TextBox_Num5.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox_Num5.MaxValue = 65535
        Me.TextBox_Num5.MinValue = 1
        Me.TextBox_Num5.Name = "TextBox_Num5"
        Me.TextBox_Num5.Size = New System.Drawing.Size(107, 26)
        Me.TextBox_Num5.TabIndex = 66
        '
        'rd5
        '
        Me.rd5.AutoSize = True
        Me.rd5.Location = New System.Drawing.Point(11, 73)
        Me.rd5.Name = "rd5"
        Me.rd5.Size = New System.Drawing.Size(103, 19)
        Me.rd5.TabIndex = 65
        Me.rd5.Text = "指定位置："
        Me.rd5.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"正数", "倒数"})
        Me.ComboBox3.Location = New System.Drawing.Point(400, 72)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(85, 23)
        Me.ComboBox3.TabIndex = 64
        '
        'rdLastPos
        '
        Me.rdLastPos.AutoSize = True
        Me.rdLastPos.Checked = True
        Me.rdLastPos.Location = New System.Drawing.Point(11, 35)
        Me.rdLastPos.Margin = New System.Windows.Forms.Padding(4)
        Me.rdLastPos.Name = "rdLastPos"
        Me.rdLastPos.Size = New System.Drawing.Size(118, 19)
        Me.rdLastPos.TabIndex = 27
        Me.rdLastPos.TabStop = True
        Me.rdLastPos.Text = "最后一个字符"
        Me.rdLastPos.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(553, 36)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 15)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "个文本："
        '
        'TextBox_Num6
        '
        Me.TextBox_Num6.Location = New System.Drawing.Point(445, 32)
        Me.TextBox_Num6.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox_Num6.MaxValue = 65535
        Me.TextBox_Num6.MinValue = 1
        Me.TextBox_Num6.Name = "TextBox_Num6"
        Me.TextBox_Num6.Size = New System.Drawing.Size(108, 26)
        Me.TextBox_Num6.TabIndex = 21
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(418, 36)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 15)
        Me.Label28.TabIndex = 20
        Me.Label28.Text = "第"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"正数", "倒数"})
        Me.ComboBox2.Location = New System.Drawing.Point(329, 33)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(85, 23)
        Me.ComboBox2.TabIndex = 19
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(625, 33)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(104, 25)
        Me.TextBox6.TabIndex = 18
        '
        'rd6
        '
        Me.rd6.AutoSize = True
        Me.rd6.Location = New System.Drawing.Point(304, 35)
        Me.rd6.Margin = New System.Windows.Forms.Padding(4)
        Me.rd6.Name = "rd6"
        Me.rd6.Size = New System.Drawing.Size(17, 16)
        Me.rd6.TabIndex = 17
        Me.rd6.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(610, 80)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(52, 15)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "个字符"
        '
        'TextBox_Num4
        '
        Me.TextBox_Num4.Location = New System.Drawing.Point(494, 72)
        Me.TextBox_Num4.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox_Num4.MaxValue = 65535
        Me.TextBox_Num4.MinValue = 1
        Me.TextBox_Num4.Name = "TextBox_Num4"
        Me.TextBox_Num4.Size = New System.Drawing.Size(107, 26)
        Me.TextBox_Num4.TabIndex = 15
        '
        'rd4
        '
        Me.rd4.AutoSize = True
        Me.rd4.Location = New System.Drawing.Point(304, 73)
        Me.rd4.Margin = New System.Windows.Forms.Padding(4)
        Me.rd4.Name = "rd4"
        Me.rd4.Size = New System.Drawing.Size(88, 19)
        Me.rd4.TabIndex = 0
        Me.rd4.Text = "起始位置"
        Me.rd4.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(75, 434)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 38)
        Me.Button4.TabIndex = 65
        Me.Button4.Text = "确定"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.Button5)
        Me.TabPage3.Controls.Add(Me.Button6)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(824, 491)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "删除右边"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PictureBox2)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 12)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(791, 198)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "示例"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.right
        Me.PictureBox2.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(764, 166)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(660, 426)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(101, 40)
        Me.Button5.TabIndex = 17
        Me.Button5.Text = "退出"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(60, 426)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(101, 40)
        Me.Button6.TabIndex = 16
        Me.Button6.Text = "确定"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.CtlNum7)
        Me.GroupBox6.Controls.Add(Me.CtlNum8)
        Me.GroupBox6.Controls.Add(Me.CtlNum9)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.TextBox_Formula3)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.Textbox_rng5)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.Textbox_rng6)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Location = New System.Drawing.Point(16, 218)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(791, 176)
        Me.GroupBox6.TabIndex = 15
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "编辑公式"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label19.Location = New System.Drawing.Point(411, 34)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(202, 15)
        Me.Label19.TabIndex = 55
        Me.Label19.Text = "输入数字，或设置一个表达式"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label20.Location = New System.Drawing.Point(131, 34)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 15)
        Me.Label20.TabIndex = 54
        Me.Label20.Text = "选择一个单元格"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(603, 66)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 15)
        Me.Label21.TabIndex = 53
        Me.Label21.Text = "个字符"
        '
        'CtlNum7
        '
        Me.CtlNum7.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum7.Location = New System.Drawing.Point(9, 129)
        Me.CtlNum7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum7.myIsOptional = False
        Me.CtlNum7.Name = "CtlNum7"
        Me.CtlNum7.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum7.TabIndex = 52
        Me.CtlNum7.Text = "="
        '
        'CtlNum8
        '
        Me.CtlNum8.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum8.Location = New System.Drawing.Point(377, 28)
        Me.CtlNum8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum8.myIsOptional = False
        Me.CtlNum8.Name = "CtlNum8"
        Me.CtlNum8.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum8.TabIndex = 50
        Me.CtlNum8.Text = "2"
        '
        'CtlNum9
        '
        Me.CtlNum9.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum9.Location = New System.Drawing.Point(103, 28)
        Me.CtlNum9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum9.myIsOptional = False
        Me.CtlNum9.Name = "CtlNum9"
        Me.CtlNum9.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum9.TabIndex = 49
        Me.CtlNum9.Text = "1"
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label22.Image = My.Resources.Resources.info
        Me.Label22.Location = New System.Drawing.Point(441, 134)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 19)
        Me.Label22.TabIndex = 48
        Me.Label22.Text = "  "
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label23.Location = New System.Drawing.Point(465, 136)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 15)
        Me.Label23.TabIndex = 47
        Me.Label23.Text = "选择一个单元格"
        '
        'TextBox_Formula3
        '
        Me.TextBox_Formula3.Location = New System.Drawing.Point(387, 61)
        Me.TextBox_Formula3.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox_Formula3.myIsExp = False
        Me.TextBox_Formula3.myText = "2"
        Me.TextBox_Formula3.Name = "TextBox_Formula3"
        Me.TextBox_Formula3.Size = New System.Drawing.Size(208, 26)
        Me.TextBox_Formula3.TabIndex = 43
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(321, 68)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 15)
        Me.Label24.TabIndex = 42
        Me.Label24.Text = "右边的"
        '
        'Textbox_rng5
        '
        Me.Textbox_rng5.Location = New System.Drawing.Point(103, 61)
        Me.Textbox_rng5.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng5.myPromp = "选择一个单元格"
        Me.Textbox_rng5.myTitle = "在Excel中选取"
        Me.Textbox_rng5.Name = "Textbox_rng5"
        Me.Textbox_rng5.Size = New System.Drawing.Size(208, 26)
        Me.Textbox_rng5.TabIndex = 41
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Silver
        Me.Label25.Location = New System.Drawing.Point(39, 95)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(519, 15)
        Me.Label25.TabIndex = 36
        Me.Label25.Text = "________________________________________________________________"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(41, 65)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(37, 15)
        Me.Label26.TabIndex = 24
        Me.Label26.Text = "删除"
        '
        'Textbox_rng6
        '
        Me.Textbox_rng6.Location = New System.Drawing.Point(159, 132)
        Me.Textbox_rng6.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng6.myPromp = "选择单元格"
        Me.Textbox_rng6.myTitle = "在Excel中选取"
        Me.Textbox_rng6.Name = "Textbox_rng6"
        Me.Textbox_rng6.Size = New System.Drawing.Size(195, 30)
        Me.Textbox_rng6.TabIndex = 28
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(39, 136)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(97, 15)
        Me.Label27.TabIndex = 23
        Me.Label27.Text = "公式存放到："
        '
        'Form_TextDelString
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 553)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_TextDelString"
        Me.Text = "删除文本"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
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
    Friend WithEvents TextBox_Formula1 As FormulaGuide.TextBox_Formula
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng1 As FormulaGuide.Textbox_rng
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng3 As FormulaGuide.Textbox_rng
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CtlNum7 As FormulaGuide.CtlNum
    Friend WithEvents CtlNum8 As FormulaGuide.CtlNum
    Friend WithEvents CtlNum9 As FormulaGuide.CtlNum
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula3 As FormulaGuide.TextBox_Formula
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng5 As FormulaGuide.Textbox_rng
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng6 As FormulaGuide.Textbox_rng
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CtlNum3 As FormulaGuide.CtlNum
    Friend WithEvents Textbox_rng4 As FormulaGuide.Textbox_rng
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents CtlNum5 As FormulaGuide.CtlNum
    Friend WithEvents CtlNum6 As FormulaGuide.CtlNum
    Friend WithEvents Textbox_rng2 As FormulaGuide.Textbox_rng
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CtlNum10 As FormulaGuide.CtlNum
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Num2 As FormulaGuide.TextBox_Num
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents rdLastPos As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Num6 As FormulaGuide.TextBox_Num
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents rd6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Num4 As FormulaGuide.TextBox_Num
    Friend WithEvents rd4 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents rd2 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox_Num1 As FormulaGuide.TextBox_Num
    Friend WithEvents rd1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox_Num5 As FormulaGuide.TextBox_Num
    Friend WithEvents rd5 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
End Namespace
