Namespace FormulaGuide
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class chatGPT_Panel
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ckbSelectDataFromRange = New System.Windows.Forms.CheckBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.btnAsk = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.UserGoldPanel1 = New SoftRegAPI.UserGoldPanel()
        Me.UserLoginPanel1 = New SoftRegAPI.UserLoginPanel()
        Me.btnOperate = New System.Windows.Forms.Button()
        Me.rdoGenerateFormula = New System.Windows.Forms.RadioButton()
        Me.rdoAnalyticFormula = New System.Windows.Forms.RadioButton()
        Me.rdoGenerateVBA = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdoDataAnalysis = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.lblCopy = New System.Windows.Forms.Label()
        Me.lblClear = New System.Windows.Forms.Label()
        Me.lblTip = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbEngine = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckbSelectDataFromRange)
        Me.GroupBox1.Controls.Add(Me.RichTextBox1)
        Me.GroupBox1.Controls.Add(Me.btnAsk)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 148)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 223)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "输入"
        '
        'ckbSelectDataFromRange
        '
        Me.ckbSelectDataFromRange.AutoSize = True
        Me.ckbSelectDataFromRange.Checked = True
        Me.ckbSelectDataFromRange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSelectDataFromRange.Location = New System.Drawing.Point(174, 187)
        Me.ckbSelectDataFromRange.Name = "ckbSelectDataFromRange"
        Me.ckbSelectDataFromRange.Size = New System.Drawing.Size(108, 16)
        Me.ckbSelectDataFromRange.TabIndex = 52
        Me.ckbSelectDataFromRange.Text = "附上单元格数据"
        Me.ckbSelectDataFromRange.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(11, 20)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(308, 157)
        Me.RichTextBox1.TabIndex = 51
        Me.RichTextBox1.Text = ""
        '
        'btnAsk
        '
        Me.btnAsk.Location = New System.Drawing.Point(11, 183)
        Me.btnAsk.Name = "btnAsk"
        Me.btnAsk.Size = New System.Drawing.Size(75, 30)
        Me.btnAsk.TabIndex = 50
        Me.btnAsk.Text = "发送"
        Me.btnAsk.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 666)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(350, 22)
        Me.StatusStrip1.TabIndex = 53
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(335, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "状态："
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(80, 16)
        Me.ToolStripProgressBar1.Step = 1
        Me.ToolStripProgressBar1.Visible = False
        '
        'UserGoldPanel1
        '
        Me.UserGoldPanel1.AutoSize = True
        Me.UserGoldPanel1.Location = New System.Drawing.Point(55, 33)
        Me.UserGoldPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.UserGoldPanel1.Name = "UserGoldPanel1"
        Me.UserGoldPanel1.Size = New System.Drawing.Size(229, 27)
        Me.UserGoldPanel1.TabIndex = 52
        '
        'UserLoginPanel1
        '
        Me.UserLoginPanel1.AutoSize = True
        Me.UserLoginPanel1.Location = New System.Drawing.Point(55, 0)
        Me.UserLoginPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.UserLoginPanel1.Name = "UserLoginPanel1"
        Me.UserLoginPanel1.Size = New System.Drawing.Size(240, 36)
        Me.UserLoginPanel1.TabIndex = 51
        '
        'btnOperate
        '
        Me.btnOperate.Location = New System.Drawing.Point(11, 197)
        Me.btnOperate.Name = "btnOperate"
        Me.btnOperate.Size = New System.Drawing.Size(75, 30)
        Me.btnOperate.TabIndex = 56
        Me.btnOperate.Text = "写入单元格"
        Me.btnOperate.UseVisualStyleBackColor = True
        '
        'rdoGenerateFormula
        '
        Me.rdoGenerateFormula.AutoSize = True
        Me.rdoGenerateFormula.Checked = True
        Me.rdoGenerateFormula.Location = New System.Drawing.Point(77, 20)
        Me.rdoGenerateFormula.Name = "rdoGenerateFormula"
        Me.rdoGenerateFormula.Size = New System.Drawing.Size(71, 16)
        Me.rdoGenerateFormula.TabIndex = 59
        Me.rdoGenerateFormula.TabStop = True
        Me.rdoGenerateFormula.Text = "生成公式"
        Me.rdoGenerateFormula.UseVisualStyleBackColor = True
        '
        'rdoAnalyticFormula
        '
        Me.rdoAnalyticFormula.AutoSize = True
        Me.rdoAnalyticFormula.Location = New System.Drawing.Point(77, 49)
        Me.rdoAnalyticFormula.Name = "rdoAnalyticFormula"
        Me.rdoAnalyticFormula.Size = New System.Drawing.Size(71, 16)
        Me.rdoAnalyticFormula.TabIndex = 60
        Me.rdoAnalyticFormula.Text = "解析公式"
        Me.rdoAnalyticFormula.UseVisualStyleBackColor = True
        '
        'rdoGenerateVBA
        '
        Me.rdoGenerateVBA.AutoSize = True
        Me.rdoGenerateVBA.Location = New System.Drawing.Point(183, 20)
        Me.rdoGenerateVBA.Name = "rdoGenerateVBA"
        Me.rdoGenerateVBA.Size = New System.Drawing.Size(71, 16)
        Me.rdoGenerateVBA.TabIndex = 61
        Me.rdoGenerateVBA.Text = "生成VBA "
        Me.rdoGenerateVBA.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdoDataAnalysis)
        Me.GroupBox2.Controls.Add(Me.rdoGenerateFormula)
        Me.GroupBox2.Controls.Add(Me.rdoGenerateVBA)
        Me.GroupBox2.Controls.Add(Me.rdoAnalyticFormula)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 67)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 75)
        Me.GroupBox2.TabIndex = 62
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "模式"
        '
        'rdoDataAnalysis
        '
        Me.rdoDataAnalysis.AutoSize = True
        Me.rdoDataAnalysis.Location = New System.Drawing.Point(183, 49)
        Me.rdoDataAnalysis.Name = "rdoDataAnalysis"
        Me.rdoDataAnalysis.Size = New System.Drawing.Size(71, 16)
        Me.rdoDataAnalysis.TabIndex = 62
        Me.rdoDataAnalysis.Text = "数据分析"
        Me.rdoDataAnalysis.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RichTextBox2)
        Me.GroupBox3.Controls.Add(Me.lblCopy)
        Me.GroupBox3.Controls.Add(Me.lblClear)
        Me.GroupBox3.Controls.Add(Me.btnOperate)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 377)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(330, 233)
        Me.GroupBox3.TabIndex = 63
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "结果"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(11, 20)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(308, 171)
        Me.RichTextBox2.TabIndex = 52
        Me.RichTextBox2.Text = ""
        '
        'lblCopy
        '
        Me.lblCopy.AutoSize = True
        Me.lblCopy.ForeColor = System.Drawing.Color.DarkRed
        Me.lblCopy.Location = New System.Drawing.Point(227, 201)
        Me.lblCopy.Name = "lblCopy"
        Me.lblCopy.Size = New System.Drawing.Size(29, 12)
        Me.lblCopy.TabIndex = 61
        Me.lblCopy.Text = "复制"
        '
        'lblClear
        '
        Me.lblClear.AutoSize = True
        Me.lblClear.ForeColor = System.Drawing.Color.DarkRed
        Me.lblClear.Location = New System.Drawing.Point(282, 200)
        Me.lblClear.Name = "lblClear"
        Me.lblClear.Size = New System.Drawing.Size(29, 12)
        Me.lblClear.TabIndex = 60
        Me.lblClear.Text = "清空"
        '
        'lblTip
        '
        Me.lblTip.AutoSize = True
        Me.lblTip.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblTip.Location = New System.Drawing.Point(144, 337)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(149, 12)
        Me.lblTip.TabIndex = 63
        Me.lblTip.Text = "描述越详细，结果越准确。"
        Me.lblTip.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label1.Location = New System.Drawing.Point(22, 623)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(257, 12)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "按次计费，一次0.01财富值。（1元=1财富值） " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label2.Location = New System.Drawing.Point(22, 645)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "引擎："
        '
        'cmbEngine
        '
        Me.cmbEngine.FormattingEnabled = True
        Me.cmbEngine.Items.AddRange(New Object() {"ChatGPT", "文心一言"})
        Me.cmbEngine.Location = New System.Drawing.Point(63, 642)
        Me.cmbEngine.Name = "cmbEngine"
        Me.cmbEngine.Size = New System.Drawing.Size(80, 20)
        Me.cmbEngine.TabIndex = 66
        Me.cmbEngine.Text = "ChatGPT"
        '
        'chatGPT_Panel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.lblTip)
        Me.Controls.Add(Me.cmbEngine)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.UserGoldPanel1)
        Me.Controls.Add(Me.UserLoginPanel1)
        Me.Name = "chatGPT_Panel"
        Me.Size = New System.Drawing.Size(350, 688)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents UserGoldPanel1 As SoftRegAPI.UserGoldPanel
    Friend WithEvents UserLoginPanel1 As SoftRegAPI.UserLoginPanel
    Friend WithEvents btnAsk As System.Windows.Forms.Button
    Friend WithEvents btnOperate As System.Windows.Forms.Button
    Friend WithEvents rdoGenerateFormula As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAnalyticFormula As System.Windows.Forms.RadioButton
    Friend WithEvents rdoGenerateVBA As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblClear As System.Windows.Forms.Label
    Friend WithEvents rdoDataAnalysis As System.Windows.Forms.RadioButton
    Friend WithEvents lblCopy As System.Windows.Forms.Label
    Friend WithEvents lblTip As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbEngine As ComboBox
    Friend WithEvents ckbSelectDataFromRange As CheckBox
End Class
End Namespace
