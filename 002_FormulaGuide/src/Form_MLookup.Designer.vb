Namespace FormulaGuide
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_MLookup
    Inherits MyForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CtlNum7 = New FormulaGuide.CtlNum()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CtlNum5 = New FormulaGuide.CtlNum()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CtlNum1 = New FormulaGuide.CtlNum()
        Me.CtlNum4 = New FormulaGuide.CtlNum()
        Me.CtlNum3 = New FormulaGuide.CtlNum()
        Me.CtlNum2 = New FormulaGuide.CtlNum()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Textbox_rng3 = New FormulaGuide.Textbox_rng()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Textbox_rng2 = New FormulaGuide.Textbox_rng()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Textbox_rng1 = New FormulaGuide.Textbox_rng()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.TextBox2)
        Me.GroupBox4.Controls.Add(Me.CtlNum7)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.CtlNum5)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.TextBox1)
        Me.GroupBox4.Controls.Add(Me.CtlNum1)
        Me.GroupBox4.Controls.Add(Me.CtlNum4)
        Me.GroupBox4.Controls.Add(Me.CtlNum3)
        Me.GroupBox4.Controls.Add(Me.CtlNum2)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Textbox_rng3)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.Textbox_rng2)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Textbox_rng1)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Location = New System.Drawing.Point(17, 296)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(960, 299)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "编辑公式"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Silver
        Me.Label18.Location = New System.Drawing.Point(54, 169)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(711, 15)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "________________________________________________________________________________________"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(264, 146)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 15)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "次出现的数据"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(173, 140)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(83, 25)
        Me.TextBox2.TabIndex = 34
        '
        'CtlNum7
        '
        Me.CtlNum7.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum7.Location = New System.Drawing.Point(19, 140)
        Me.CtlNum7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum7.myIsOptional = False
        Me.CtlNum7.Name = "CtlNum7"
        Me.CtlNum7.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum7.TabIndex = 33
        Me.CtlNum7.Text = "4"
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label15.Image = My.Resources.Resources.info
        Me.Label15.Location = New System.Drawing.Point(482, 144)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 19)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "  "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label16.Location = New System.Drawing.Point(509, 146)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(331, 15)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "第几次出现（0表示最后一次出现，-1表示所有）"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(53, 146)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 15)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "查找第："
        '
        'CtlNum5
        '
        Me.CtlNum5.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum5.Location = New System.Drawing.Point(713, 103)
        Me.CtlNum5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum5.myIsOptional = False
        Me.CtlNum5.Name = "CtlNum5"
        Me.CtlNum5.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum5.TabIndex = 29
        Me.CtlNum5.Text = "2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(264, 109)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 15)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "列的数据"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(173, 103)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(83, 25)
        Me.TextBox1.TabIndex = 27
        '
        'CtlNum1
        '
        Me.CtlNum1.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum1.Location = New System.Drawing.Point(19, 31)
        Me.CtlNum1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum1.myIsOptional = False
        Me.CtlNum1.Name = "CtlNum1"
        Me.CtlNum1.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum1.TabIndex = 23
        Me.CtlNum1.Text = "1"
        '
        'CtlNum4
        '
        Me.CtlNum4.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum4.Location = New System.Drawing.Point(19, 199)
        Me.CtlNum4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum4.myIsOptional = False
        Me.CtlNum4.Name = "CtlNum4"
        Me.CtlNum4.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum4.TabIndex = 22
        Me.CtlNum4.Text = "="
        '
        'CtlNum3
        '
        Me.CtlNum3.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum3.Location = New System.Drawing.Point(19, 103)
        Me.CtlNum3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum3.myIsOptional = False
        Me.CtlNum3.Name = "CtlNum3"
        Me.CtlNum3.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum3.TabIndex = 21
        Me.CtlNum3.Text = "3"
        '
        'CtlNum2
        '
        Me.CtlNum2.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum2.Location = New System.Drawing.Point(19, 69)
        Me.CtlNum2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum2.myIsOptional = False
        Me.CtlNum2.Name = "CtlNum2"
        Me.CtlNum2.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum2.TabIndex = 20
        Me.CtlNum2.Text = "2"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label11.Image = My.Resources.Resources.info
        Me.Label11.Location = New System.Drawing.Point(482, 107)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 19)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "  "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label12.Location = New System.Drawing.Point(509, 109)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(287, 15)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "我们需要的数据所在列。如图    的第2列"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(53, 109)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 15)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "查找第："
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label8.Image = My.Resources.Resources.info
        Me.Label8.Location = New System.Drawing.Point(482, 204)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 19)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "  "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label9.Location = New System.Drawing.Point(509, 205)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(293, 15)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "用来存放公式。如图中E2，请选一个单元格"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label6.Image = My.Resources.Resources.info
        Me.Label6.Location = New System.Drawing.Point(482, 73)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 19)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "  "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label7.Location = New System.Drawing.Point(509, 74)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(377, 15)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "能够找到条件以及所需数据的区域范围。如图中的A1:B8"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label5.Image = My.Resources.Resources.info
        Me.Label5.Location = New System.Drawing.Point(482, 36)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 19)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "  "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label4.Location = New System.Drawing.Point(509, 37)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(442, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "当前要查找的条件依据。请选一个区域（支持多条件，单行区域）"
        '
        'Textbox_rng3
        '
        Me.Textbox_rng3.Location = New System.Drawing.Point(173, 200)
        Me.Textbox_rng3.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng3.myPromp = "选择单元格"
        Me.Textbox_rng3.myTitle = "在Excel中选取"
        Me.Textbox_rng3.Name = "Textbox_rng3"
        Me.Textbox_rng3.Size = New System.Drawing.Size(248, 26)
        Me.Textbox_rng3.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(53, 205)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "结果存放："
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(815, 253)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 38)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(56, 253)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 38)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Textbox_rng2
        '
        Me.Textbox_rng2.Location = New System.Drawing.Point(173, 67)
        Me.Textbox_rng2.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng2.myPromp = "选择单元格"
        Me.Textbox_rng2.myTitle = "在Excel中选取"
        Me.Textbox_rng2.Name = "Textbox_rng2"
        Me.Textbox_rng2.Size = New System.Drawing.Size(248, 26)
        Me.Textbox_rng2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(53, 74)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "条件的查找范围:"
        '
        'Textbox_rng1
        '
        Me.Textbox_rng1.Location = New System.Drawing.Point(173, 34)
        Me.Textbox_rng1.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng1.myPromp = "选择单元格"
        Me.Textbox_rng1.myTitle = "在Excel中选取"
        Me.Textbox_rng1.Name = "Textbox_rng1"
        Me.Textbox_rng1.Size = New System.Drawing.Size(248, 26)
        Me.Textbox_rng1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 37)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "条件:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PictureBox3)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 10)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(963, 278)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "示例"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.Mvlookup
        Me.PictureBox3.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(944, 249)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'Form_MLookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(993, 608)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_MLookup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MLookup高级查找"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng3 As FormulaGuide.Textbox_rng
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Textbox_rng2 As FormulaGuide.Textbox_rng
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng1 As FormulaGuide.Textbox_rng
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents CtlNum4 As FormulaGuide.CtlNum
    Friend WithEvents CtlNum3 As FormulaGuide.CtlNum
    Friend WithEvents CtlNum2 As FormulaGuide.CtlNum
    Friend WithEvents CtlNum1 As FormulaGuide.CtlNum
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CtlNum7 As FormulaGuide.CtlNum
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CtlNum5 As FormulaGuide.CtlNum
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
End Namespace
