Namespace FormulaGuide
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Parameter_Extract_Form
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Formulatext = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ColCheck1 = New System.Windows.Forms.CheckBox()
        Me.RowCheck1 = New System.Windows.Forms.CheckBox()
        Me.type1 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.type2 = New System.Windows.Forms.Label()
        Me.RowCheck2 = New System.Windows.Forms.CheckBox()
        Me.ColCheck2 = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.ColCheck8 = New System.Windows.Forms.CheckBox()
        Me.RowCheck8 = New System.Windows.Forms.CheckBox()
        Me.type8 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ColCheck4 = New System.Windows.Forms.CheckBox()
        Me.RowCheck4 = New System.Windows.Forms.CheckBox()
        Me.type4 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ColCheck5 = New System.Windows.Forms.CheckBox()
        Me.RowCheck5 = New System.Windows.Forms.CheckBox()
        Me.type5 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ColCheck6 = New System.Windows.Forms.CheckBox()
        Me.RowCheck6 = New System.Windows.Forms.CheckBox()
        Me.type6 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.ColCheck7 = New System.Windows.Forms.CheckBox()
        Me.RowCheck7 = New System.Windows.Forms.CheckBox()
        Me.type7 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ColCheck3 = New System.Windows.Forms.CheckBox()
        Me.RowCheck3 = New System.Windows.Forms.CheckBox()
        Me.type3 = New System.Windows.Forms.Label()
        Me.TextBox_Formula8 = New FormulaGuide.TextBox_Formula()
        Me.TextBox_Formula7 = New FormulaGuide.TextBox_Formula()
        Me.TextBox_Formula6 = New FormulaGuide.TextBox_Formula()
        Me.TextBox_Formula5 = New FormulaGuide.TextBox_Formula()
        Me.TextBox_Formula4 = New FormulaGuide.TextBox_Formula()
        Me.TextBox_Formula3 = New FormulaGuide.TextBox_Formula()
        Me.TextBox_Formula2 = New FormulaGuide.TextBox_Formula()
        Me.TextBox_Formula1 = New FormulaGuide.TextBox_Formula()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(12, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 15)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "公式："
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(31, 3)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 25)
        Me.TextBox1.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(76, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 15)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "参数"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(255, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 15)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "替换为"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label6.Location = New System.Drawing.Point(314, 88)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 17)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "默认为初期设定值"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label3.Image = My.Resources.Resources.info
        Me.Label3.Location = New System.Drawing.Point(40, 423)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 19)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "  "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label5.Location = New System.Drawing.Point(67, 424)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(352, 15)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "若存在未设置的参数，请先前往管理中添加参数信息"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(69, 458)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 32)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(283, 458)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 32)
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Formulatext
        '
        Me.Formulatext.Enabled = False
        Me.Formulatext.Location = New System.Drawing.Point(69, 12)
        Me.Formulatext.Multiline = True
        Me.Formulatext.Name = "Formulatext"
        Me.Formulatext.Size = New System.Drawing.Size(358, 73)
        Me.Formulatext.TabIndex = 40
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ColCheck1)
        Me.Panel1.Controls.Add(Me.RowCheck1)
        Me.Panel1.Controls.Add(Me.type1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.TextBox_Formula1)
        Me.Panel1.Location = New System.Drawing.Point(12, 108)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(415, 33)
        Me.Panel1.TabIndex = 42
        Me.Panel1.Tag = ""
        Me.Panel1.Visible = False
        '
        'ColCheck1
        '
        Me.ColCheck1.AutoSize = True
        Me.ColCheck1.Location = New System.Drawing.Point(213, 6)
        Me.ColCheck1.Name = "ColCheck1"
        Me.ColCheck1.Size = New System.Drawing.Size(18, 17)
        Me.ColCheck1.TabIndex = 23
        Me.ColCheck1.UseVisualStyleBackColor = True
        Me.ColCheck1.Visible = False
        '
        'RowCheck1
        '
        Me.RowCheck1.AutoSize = True
        Me.RowCheck1.Location = New System.Drawing.Point(189, 6)
        Me.RowCheck1.Name = "RowCheck1"
        Me.RowCheck1.Size = New System.Drawing.Size(18, 17)
        Me.RowCheck1.TabIndex = 22
        Me.RowCheck1.UseVisualStyleBackColor = True
        Me.RowCheck1.Visible = False
        '
        'type1
        '
        Me.type1.AutoSize = True
        Me.type1.Location = New System.Drawing.Point(149, 6)
        Me.type1.Name = "type1"
        Me.type1.Size = New System.Drawing.Size(15, 15)
        Me.type1.TabIndex = 21
        Me.type1.Text = "-"
        Me.type1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(31, 3)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 25)
        Me.TextBox2.TabIndex = 17
        '
        'type2
        '
        Me.type2.AutoSize = True
        Me.type2.Location = New System.Drawing.Point(149, 6)
        Me.type2.Name = "type2"
        Me.type2.Size = New System.Drawing.Size(15, 15)
        Me.type2.TabIndex = 24
        Me.type2.Text = "-"
        Me.type2.Visible = False
        '
        'RowCheck2
        '
        Me.RowCheck2.AutoSize = True
        Me.RowCheck2.Location = New System.Drawing.Point(189, 6)
        Me.RowCheck2.Name = "RowCheck2"
        Me.RowCheck2.Size = New System.Drawing.Size(18, 17)
        Me.RowCheck2.TabIndex = 25
        Me.RowCheck2.UseVisualStyleBackColor = True
        Me.RowCheck2.Visible = False
        '
        'ColCheck2
        '
        Me.ColCheck2.AutoSize = True
        Me.ColCheck2.Location = New System.Drawing.Point(213, 6)
        Me.ColCheck2.Name = "ColCheck2"
        Me.ColCheck2.Size = New System.Drawing.Size(18, 17)
        Me.ColCheck2.TabIndex = 26
        Me.ColCheck2.UseVisualStyleBackColor = True
        Me.ColCheck2.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ColCheck2)
        Me.Panel2.Controls.Add(Me.RowCheck2)
        Me.Panel2.Controls.Add(Me.type2)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.TextBox_Formula2)
        Me.Panel2.Location = New System.Drawing.Point(12, 147)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(415, 33)
        Me.Panel2.TabIndex = 43
        Me.Panel2.Tag = ""
        Me.Panel2.Visible = False
        '
        'TextBox8
        '
        Me.TextBox8.Enabled = False
        Me.TextBox8.Location = New System.Drawing.Point(31, 3)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(100, 25)
        Me.TextBox8.TabIndex = 17
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.ColCheck8)
        Me.Panel8.Controls.Add(Me.TextBox8)
        Me.Panel8.Controls.Add(Me.RowCheck8)
        Me.Panel8.Controls.Add(Me.TextBox_Formula8)
        Me.Panel8.Controls.Add(Me.type8)
        Me.Panel8.Location = New System.Drawing.Point(12, 381)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(415, 33)
        Me.Panel8.TabIndex = 49
        Me.Panel8.Tag = ""
        Me.Panel8.Visible = False
        '
        'ColCheck8
        '
        Me.ColCheck8.AutoSize = True
        Me.ColCheck8.Location = New System.Drawing.Point(213, 6)
        Me.ColCheck8.Name = "ColCheck8"
        Me.ColCheck8.Size = New System.Drawing.Size(18, 17)
        Me.ColCheck8.TabIndex = 41
        Me.ColCheck8.UseVisualStyleBackColor = True
        Me.ColCheck8.Visible = False
        '
        'RowCheck8
        '
        Me.RowCheck8.AutoSize = True
        Me.RowCheck8.Location = New System.Drawing.Point(189, 6)
        Me.RowCheck8.Name = "RowCheck8"
        Me.RowCheck8.Size = New System.Drawing.Size(18, 17)
        Me.RowCheck8.TabIndex = 40
        Me.RowCheck8.UseVisualStyleBackColor = True
        Me.RowCheck8.Visible = False
        '
        'type8
        '
        Me.type8.AutoSize = True
        Me.type8.Location = New System.Drawing.Point(149, 6)
        Me.type8.Name = "type8"
        Me.type8.Size = New System.Drawing.Size(15, 15)
        Me.type8.TabIndex = 39
        Me.type8.Text = "-"
        Me.type8.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(31, 3)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 25)
        Me.TextBox4.TabIndex = 17
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ColCheck4)
        Me.Panel4.Controls.Add(Me.TextBox4)
        Me.Panel4.Controls.Add(Me.RowCheck4)
        Me.Panel4.Controls.Add(Me.TextBox_Formula4)
        Me.Panel4.Controls.Add(Me.type4)
        Me.Panel4.Location = New System.Drawing.Point(12, 225)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(415, 33)
        Me.Panel4.TabIndex = 45
        Me.Panel4.Tag = ""
        Me.Panel4.Visible = False
        '
        'ColCheck4
        '
        Me.ColCheck4.AutoSize = True
        Me.ColCheck4.Location = New System.Drawing.Point(213, 6)
        Me.ColCheck4.Name = "ColCheck4"
        Me.ColCheck4.Size = New System.Drawing.Size(18, 17)
        Me.ColCheck4.TabIndex = 32
        Me.ColCheck4.UseVisualStyleBackColor = True
        Me.ColCheck4.Visible = False
        '
        'RowCheck4
        '
        Me.RowCheck4.AutoSize = True
        Me.RowCheck4.Location = New System.Drawing.Point(189, 6)
        Me.RowCheck4.Name = "RowCheck4"
        Me.RowCheck4.Size = New System.Drawing.Size(18, 17)
        Me.RowCheck4.TabIndex = 31
        Me.RowCheck4.UseVisualStyleBackColor = True
        Me.RowCheck4.Visible = False
        '
        'type4
        '
        Me.type4.AutoSize = True
        Me.type4.Location = New System.Drawing.Point(149, 6)
        Me.type4.Name = "type4"
        Me.type4.Size = New System.Drawing.Size(15, 15)
        Me.type4.TabIndex = 30
        Me.type4.Text = "-"
        Me.type4.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.Enabled = False
        Me.TextBox5.Location = New System.Drawing.Point(31, 3)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(100, 25)
        Me.TextBox5.TabIndex = 17
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.ColCheck5)
        Me.Panel5.Controls.Add(Me.TextBox5)
        Me.Panel5.Controls.Add(Me.RowCheck5)
        Me.Panel5.Controls.Add(Me.TextBox_Formula5)
        Me.Panel5.Controls.Add(Me.type5)
        Me.Panel5.Location = New System.Drawing.Point(12, 264)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(415, 33)
        Me.Panel5.TabIndex = 46
        Me.Panel5.Tag = ""
        Me.Panel5.Visible = False
        '
        'ColCheck5
        '
        Me.ColCheck5.AutoSize = True
        Me.ColCheck5.Location = New System.Drawing.Point(213, 6)
        Me.ColCheck5.Name = "ColCheck5"
        Me.ColCheck5.Size = New System.Drawing.Size(18, 17)
        Me.ColCheck5.TabIndex = 32
        Me.ColCheck5.UseVisualStyleBackColor = True
        Me.ColCheck5.Visible = False
        '
        'RowCheck5
        '
        Me.RowCheck5.AutoSize = True
        Me.RowCheck5.Location = New System.Drawing.Point(189, 6)
        Me.RowCheck5.Name = "RowCheck5"
        Me.RowCheck5.Size = New System.Drawing.Size(18, 17)
        Me.RowCheck5.TabIndex = 31
        Me.RowCheck5.UseVisualStyleBackColor = True
        Me.RowCheck5.Visible = False
        '
        'type5
        '
        Me.type5.AutoSize = True
        Me.type5.Location = New System.Drawing.Point(149, 6)
        Me.type5.Name = "type5"
        Me.type5.Size = New System.Drawing.Size(15, 15)
        Me.type5.TabIndex = 30
        Me.type5.Text = "-"
        Me.type5.Visible = False
        '
        'TextBox6
        '
        Me.TextBox6.Enabled = False
        Me.TextBox6.Location = New System.Drawing.Point(31, 3)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(100, 25)
        Me.TextBox6.TabIndex = 17
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.ColCheck6)
        Me.Panel6.Controls.Add(Me.TextBox6)
        Me.Panel6.Controls.Add(Me.RowCheck6)
        Me.Panel6.Controls.Add(Me.TextBox_Formula6)
        Me.Panel6.Controls.Add(Me.type6)
        Me.Panel6.Location = New System.Drawing.Point(12, 303)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(415, 33)
        Me.Panel6.TabIndex = 47
        Me.Panel6.Tag = ""
        Me.Panel6.Visible = False
        '
        'ColCheck6
        '
        Me.ColCheck6.AutoSize = True
        Me.ColCheck6.Location = New System.Drawing.Point(213, 6)
        Me.ColCheck6.Name = "ColCheck6"
        Me.ColCheck6.Size = New System.Drawing.Size(18, 17)
        Me.ColCheck6.TabIndex = 35
        Me.ColCheck6.UseVisualStyleBackColor = True
        Me.ColCheck6.Visible = False
        '
        'RowCheck6
        '
        Me.RowCheck6.AutoSize = True
        Me.RowCheck6.Location = New System.Drawing.Point(189, 6)
        Me.RowCheck6.Name = "RowCheck6"
        Me.RowCheck6.Size = New System.Drawing.Size(18, 17)
        Me.RowCheck6.TabIndex = 34
        Me.RowCheck6.UseVisualStyleBackColor = True
        Me.RowCheck6.Visible = False
        '
        'type6
        '
        Me.type6.AutoSize = True
        Me.type6.Location = New System.Drawing.Point(149, 6)
        Me.type6.Name = "type6"
        Me.type6.Size = New System.Drawing.Size(15, 15)
        Me.type6.TabIndex = 33
        Me.type6.Text = "-"
        Me.type6.Visible = False
        '
        'TextBox7
        '
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(31, 3)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(100, 25)
        Me.TextBox7.TabIndex = 17
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.ColCheck7)
        Me.Panel7.Controls.Add(Me.TextBox7)
        Me.Panel7.Controls.Add(Me.RowCheck7)
        Me.Panel7.Controls.Add(Me.TextBox_Formula7)
        Me.Panel7.Controls.Add(Me.type7)
        Me.Panel7.Location = New System.Drawing.Point(12, 342)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(415, 33)
        Me.Panel7.TabIndex = 48
        Me.Panel7.Tag = ""
        Me.Panel7.Visible = False
        '
        'ColCheck7
        '
        Me.ColCheck7.AutoSize = True
        Me.ColCheck7.Location = New System.Drawing.Point(213, 6)
        Me.ColCheck7.Name = "ColCheck7"
        Me.ColCheck7.Size = New System.Drawing.Size(18, 17)
        Me.ColCheck7.TabIndex = 38
        Me.ColCheck7.UseVisualStyleBackColor = True
        Me.ColCheck7.Visible = False
        '
        'RowCheck7
        '
        Me.RowCheck7.AutoSize = True
        Me.RowCheck7.Location = New System.Drawing.Point(189, 6)
        Me.RowCheck7.Name = "RowCheck7"
        Me.RowCheck7.Size = New System.Drawing.Size(18, 17)
        Me.RowCheck7.TabIndex = 37
        Me.RowCheck7.UseVisualStyleBackColor = True
        Me.RowCheck7.Visible = False
        '
        'type7
        '
        Me.type7.AutoSize = True
        Me.type7.Location = New System.Drawing.Point(149, 6)
        Me.type7.Name = "type7"
        Me.type7.Size = New System.Drawing.Size(15, 15)
        Me.type7.TabIndex = 36
        Me.type7.Text = "-"
        Me.type7.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Enabled = False
        Me.TextBox3.Location = New System.Drawing.Point(31, 3)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 25)
        Me.TextBox3.TabIndex = 17
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ColCheck3)
        Me.Panel3.Controls.Add(Me.RowCheck3)
        Me.Panel3.Controls.Add(Me.type3)
        Me.Panel3.Controls.Add(Me.TextBox3)
        Me.Panel3.Controls.Add(Me.TextBox_Formula3)
        Me.Panel3.Location = New System.Drawing.Point(12, 186)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(415, 33)
        Me.Panel3.TabIndex = 44
        Me.Panel3.Tag = ""
        Me.Panel3.Visible = False
        '
        'ColCheck3
        '
        Me.ColCheck3.AutoSize = True
        Me.ColCheck3.Location = New System.Drawing.Point(213, 6)
        Me.ColCheck3.Name = "ColCheck3"
        Me.ColCheck3.Size = New System.Drawing.Size(18, 17)
        Me.ColCheck3.TabIndex = 29
        Me.ColCheck3.UseVisualStyleBackColor = True
        Me.ColCheck3.Visible = False
        '
        'RowCheck3
        '
        Me.RowCheck3.AutoSize = True
        Me.RowCheck3.Location = New System.Drawing.Point(189, 6)
        Me.RowCheck3.Name = "RowCheck3"
        Me.RowCheck3.Size = New System.Drawing.Size(18, 17)
        Me.RowCheck3.TabIndex = 28
        Me.RowCheck3.UseVisualStyleBackColor = True
        Me.RowCheck3.Visible = False
        '
        'type3
        '
        Me.type3.AutoSize = True
        Me.type3.Location = New System.Drawing.Point(149, 6)
        Me.type3.Name = "type3"
        Me.type3.Size = New System.Drawing.Size(15, 15)
        Me.type3.TabIndex = 27
        Me.type3.Text = "-"
        Me.type3.Visible = False
        '
        'TextBox_Formula8
        '
        Me.TextBox_Formula8.Location = New System.Drawing.Point(246, 2)
        Me.TextBox_Formula8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_Formula8.myIsExp = False
        Me.TextBox_Formula8.myText = ""
        Me.TextBox_Formula8.Name = "TextBox_Formula8"
        Me.TextBox_Formula8.Size = New System.Drawing.Size(130, 26)
        Me.TextBox_Formula8.TabIndex = 20
        '
        'TextBox_Formula7
        '
        Me.TextBox_Formula7.Location = New System.Drawing.Point(246, 2)
        Me.TextBox_Formula7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_Formula7.myIsExp = False
        Me.TextBox_Formula7.myText = ""
        Me.TextBox_Formula7.Name = "TextBox_Formula7"
        Me.TextBox_Formula7.Size = New System.Drawing.Size(130, 26)
        Me.TextBox_Formula7.TabIndex = 20
        '
        'TextBox_Formula6
        '
        Me.TextBox_Formula6.Location = New System.Drawing.Point(246, 2)
        Me.TextBox_Formula6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_Formula6.myIsExp = False
        Me.TextBox_Formula6.myText = ""
        Me.TextBox_Formula6.Name = "TextBox_Formula6"
        Me.TextBox_Formula6.Size = New System.Drawing.Size(130, 26)
        Me.TextBox_Formula6.TabIndex = 20
        '
        'TextBox_Formula5
        '
        Me.TextBox_Formula5.Location = New System.Drawing.Point(246, 2)
        Me.TextBox_Formula5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_Formula5.myIsExp = False
        Me.TextBox_Formula5.myText = ""
        Me.TextBox_Formula5.Name = "TextBox_Formula5"
        Me.TextBox_Formula5.Size = New System.Drawing.Size(130, 26)
        Me.TextBox_Formula5.TabIndex = 20
        '
        'TextBox_Formula4
        '
        Me.TextBox_Formula4.Location = New System.Drawing.Point(246, 2)
        Me.TextBox_Formula4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_Formula4.myIsExp = False
        Me.TextBox_Formula4.myText = ""
        Me.TextBox_Formula4.Name = "TextBox_Formula4"
        Me.TextBox_Formula4.Size = New System.Drawing.Size(130, 26)
        Me.TextBox_Formula4.TabIndex = 20
        '
        'TextBox_Formula3
        '
        Me.TextBox_Formula3.Location = New System.Drawing.Point(246, 2)
        Me.TextBox_Formula3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_Formula3.myIsExp = False
        Me.TextBox_Formula3.myText = ""
        Me.TextBox_Formula3.Name = "TextBox_Formula3"
        Me.TextBox_Formula3.Size = New System.Drawing.Size(130, 26)
        Me.TextBox_Formula3.TabIndex = 20
        '
        'TextBox_Formula2
        '
        Me.TextBox_Formula2.Location = New System.Drawing.Point(246, 2)
        Me.TextBox_Formula2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_Formula2.myIsExp = False
        Me.TextBox_Formula2.myText = ""
        Me.TextBox_Formula2.Name = "TextBox_Formula2"
        Me.TextBox_Formula2.Size = New System.Drawing.Size(130, 26)
        Me.TextBox_Formula2.TabIndex = 20
        '
        'TextBox_Formula1
        '
        Me.TextBox_Formula1.Location = New System.Drawing.Point(246, 2)
        Me.TextBox_Formula1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_Formula1.myIsExp = False
        Me.TextBox_Formula1.myText = ""
        Me.TextBox_Formula1.Name = "TextBox_Formula1"
        Me.TextBox_Formula1.Size = New System.Drawing.Size(130, 26)
        Me.TextBox_Formula1.TabIndex = 20
        '
        'Parameter_Extract_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(453, 498)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Formulatext)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.MaximizeBox = False
        Me.Name = "Parameter_Extract_Form"
        Me.Text = "参数设置"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula1 As FormulaGuide.TextBox_Formula
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Formulatext As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ColCheck1 As System.Windows.Forms.CheckBox
    Friend WithEvents RowCheck1 As System.Windows.Forms.CheckBox
    Friend WithEvents type1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula2 As FormulaGuide.TextBox_Formula
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents type2 As System.Windows.Forms.Label
    Friend WithEvents RowCheck2 As System.Windows.Forms.CheckBox
    Friend WithEvents ColCheck2 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox_Formula8 As FormulaGuide.TextBox_Formula
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents ColCheck8 As System.Windows.Forms.CheckBox
    Friend WithEvents RowCheck8 As System.Windows.Forms.CheckBox
    Friend WithEvents type8 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula4 As FormulaGuide.TextBox_Formula
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ColCheck4 As System.Windows.Forms.CheckBox
    Friend WithEvents RowCheck4 As System.Windows.Forms.CheckBox
    Friend WithEvents type4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula5 As FormulaGuide.TextBox_Formula
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ColCheck5 As System.Windows.Forms.CheckBox
    Friend WithEvents RowCheck5 As System.Windows.Forms.CheckBox
    Friend WithEvents type5 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula6 As FormulaGuide.TextBox_Formula
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents ColCheck6 As System.Windows.Forms.CheckBox
    Friend WithEvents RowCheck6 As System.Windows.Forms.CheckBox
    Friend WithEvents type6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula7 As FormulaGuide.TextBox_Formula
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents ColCheck7 As System.Windows.Forms.CheckBox
    Friend WithEvents RowCheck7 As System.Windows.Forms.CheckBox
    Friend WithEvents type7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Formula3 As FormulaGuide.TextBox_Formula
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ColCheck3 As System.Windows.Forms.CheckBox
    Friend WithEvents RowCheck3 As System.Windows.Forms.CheckBox
    Friend WithEvents type3 As System.Windows.Forms.Label
End Class
End Namespace
