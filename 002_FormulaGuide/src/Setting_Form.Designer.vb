Namespace FormulaGuide
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Setting_Form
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.CheckBox_EnableUndo = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Dpi = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Tip = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Version = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label_RegInfo = New System.Windows.Forms.Label()
        Me.Button_Reg = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(376, 180)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.CheckBox_EnableUndo)
        Me.TabPage1.Controls.Add(Me.CheckBox_Dpi)
        Me.TabPage1.Controls.Add(Me.CheckBox_Tip)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(368, 151)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "设置"
        '
        'CheckBox_EnableUndo
        '
        Me.CheckBox_EnableUndo.AutoSize = True
        Me.CheckBox_EnableUndo.Location = New System.Drawing.Point(24, 24)
        Me.CheckBox_EnableUndo.Name = "CheckBox_EnableUndo"
        Me.CheckBox_EnableUndo.Size = New System.Drawing.Size(120, 19)
        Me.CheckBox_EnableUndo.TabIndex = 0
        Me.CheckBox_EnableUndo.Text = "启用撤销"
        Me.CheckBox_EnableUndo.UseVisualStyleBackColor = True
        '
        'CheckBox_Dpi
        '
        Me.CheckBox_Dpi.AutoSize = True
        Me.CheckBox_Dpi.Location = New System.Drawing.Point(24, 60)
        Me.CheckBox_Dpi.Name = "CheckBox_Dpi"
        Me.CheckBox_Dpi.Size = New System.Drawing.Size(120, 19)
        Me.CheckBox_Dpi.TabIndex = 1
        Me.CheckBox_Dpi.Text = "高DPI适配"
        Me.CheckBox_Dpi.UseVisualStyleBackColor = True
        '
        'CheckBox_Tip
        '
        Me.CheckBox_Tip.AutoSize = True
        Me.CheckBox_Tip.Location = New System.Drawing.Point(24, 96)
        Me.CheckBox_Tip.Name = "CheckBox_Tip"
        Me.CheckBox_Tip.Size = New System.Drawing.Size(120, 19)
        Me.CheckBox_Tip.TabIndex = 2
        Me.CheckBox_Tip.Text = "显示功能提示"
        Me.CheckBox_Tip.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label_Version)
        Me.TabPage2.Controls.Add(Me.LinkLabel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(368, 151)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "关于"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "公式向导"
        '
        'Label_Version
        '
        Me.Label_Version.AutoSize = True
        Me.Label_Version.Location = New System.Drawing.Point(24, 60)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(120, 15)
        Me.Label_Version.TabIndex = 1
        Me.Label_Version.Text = "版本："
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(24, 96)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(120, 15)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.Text = "http://www.velnomex.com"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.Label_RegInfo)
        Me.TabPage3.Controls.Add(Me.Button_Reg)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(368, 151)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "注册"
        '
        'Label_RegInfo
        '
        Me.Label_RegInfo.AutoSize = True
        Me.Label_RegInfo.Location = New System.Drawing.Point(24, 24)
        Me.Label_RegInfo.Name = "Label_RegInfo"
        Me.Label_RegInfo.Size = New System.Drawing.Size(120, 15)
        Me.Label_RegInfo.TabIndex = 0
        Me.Label_RegInfo.Text = ""
        '
        'Button_Reg
        '
        Me.Button_Reg.Location = New System.Drawing.Point(24, 60)
        Me.Button_Reg.Name = "Button_Reg"
        Me.Button_Reg.Size = New System.Drawing.Size(101, 40)
        Me.Button_Reg.TabIndex = 1
        Me.Button_Reg.Text = "注册"
        Me.Button_Reg.UseVisualStyleBackColor = True
        '
        'Setting_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 204)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Setting_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "设置"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox_EnableUndo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Dpi As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Tip As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_Version As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label_RegInfo As System.Windows.Forms.Label
    Friend WithEvents Button_Reg As System.Windows.Forms.Button
End Class
End Namespace
