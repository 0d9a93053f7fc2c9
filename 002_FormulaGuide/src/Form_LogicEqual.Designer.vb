Namespace FormulaGuide
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_LogicEqual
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
        Me.CtlNum2 = New FormulaGuide.CtlNum()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Textbox_rng2 = New FormulaGuide.Textbox_rng()
        Me.CtlNum3 = New FormulaGuide.CtlNum()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Textbox_rng3 = New FormulaGuide.Textbox_rng()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(300, 170)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 40)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(57, 170)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 40)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CtlNum1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Textbox_rng1)
        Me.GroupBox1.Controls.Add(Me.CtlNum2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Textbox_rng2)
        Me.GroupBox1.Controls.Add(Me.CtlNum3)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Textbox_rng3)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(420, 144)
        Me.GroupBox1.TabIndex = 5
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
        Me.Label1.Size = New System.Drawing.Size(68, 15)
        Me.Label1.TabIndex = 201
        Me.Label1.Text = "单元格1："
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
        'CtlNum2
        '
        Me.CtlNum2.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum2.Location = New System.Drawing.Point(15, 64)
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
        Me.Label2.Location = New System.Drawing.Point(48, 70)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 15)
        Me.Label2.TabIndex = 202
        Me.Label2.Text = "单元格2："
        '
        'Textbox_rng2
        '
        Me.Textbox_rng2.Location = New System.Drawing.Point(150, 66)
        Me.Textbox_rng2.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng2.myPromp = "选择单元格"
        Me.Textbox_rng2.myTitle = "在Excel中选取"
        Me.Textbox_rng2.Name = "Textbox_rng2"
        Me.Textbox_rng2.Size = New System.Drawing.Size(220, 26)
        Me.Textbox_rng2.TabIndex = 1
        '
        'CtlNum3
        '
        Me.CtlNum3.BackColor = System.Drawing.Color.Transparent
        Me.CtlNum3.Location = New System.Drawing.Point(15, 100)
        Me.CtlNum3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CtlNum3.myIsOptional = False
        Me.CtlNum3.Name = "CtlNum3"
        Me.CtlNum3.Size = New System.Drawing.Size(27, 29)
        Me.CtlNum3.TabIndex = 103
        Me.CtlNum3.Text = "="
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(48, 106)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 15)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "公式存放到："
        '
        'Textbox_rng3
        '
        Me.Textbox_rng3.Location = New System.Drawing.Point(150, 102)
        Me.Textbox_rng3.Margin = New System.Windows.Forms.Padding(5)
        Me.Textbox_rng3.myPromp = "选择单元格"
        Me.Textbox_rng3.myTitle = "在Excel中选取"
        Me.Textbox_rng3.Name = "Textbox_rng3"
        Me.Textbox_rng3.Size = New System.Drawing.Size(220, 26)
        Me.Textbox_rng3.TabIndex = 2
        '
        'Form_LogicEqual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 224)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_LogicEqual"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "判断两个单元格是否完全相同"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CtlNum1 As FormulaGuide.CtlNum
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng1 As FormulaGuide.Textbox_rng
    Friend WithEvents CtlNum2 As FormulaGuide.CtlNum
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng2 As FormulaGuide.Textbox_rng
    Friend WithEvents CtlNum3 As FormulaGuide.CtlNum
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Textbox_rng3 As FormulaGuide.Textbox_rng
End Class
End Namespace
