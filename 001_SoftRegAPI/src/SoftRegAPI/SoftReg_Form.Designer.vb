Namespace SoftRegAPI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SoftReg_Form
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
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.p_Unreg = New System.Windows.Forms.Panel
        Me.lbl_reginfo = New System.Windows.Forms.Label
        Me.btn_unReg = New System.Windows.Forms.Button
        Me.p_MachineReg = New System.Windows.Forms.Panel
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.tb_UserName = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btn_checkJuanZhen = New System.Windows.Forms.Button
        Me.SerialNumberTextBox = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.lbl_regStat = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GroupBox1.SuspendLayout()
        Me.p_Unreg.SuspendLayout()
        Me.p_MachineReg.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(401, 259)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(69, 29)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "购买"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(296, 259)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 29)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "返回"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.p_MachineReg)
        Me.GroupBox1.Controls.Add(Me.lbl_regStat)
        Me.GroupBox1.Controls.Add(Me.p_Unreg)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(463, 242)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Firebrick
        Me.Label2.Location = New System.Drawing.Point(182, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Label2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 197)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Label1"
        '
        'p_Unreg
        '
        Me.p_Unreg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.p_Unreg.Controls.Add(Me.lbl_reginfo)
        Me.p_Unreg.Controls.Add(Me.btn_unReg)
        Me.p_Unreg.Location = New System.Drawing.Point(19, 103)
        Me.p_Unreg.Name = "p_Unreg"
        Me.p_Unreg.Size = New System.Drawing.Size(438, 44)
        Me.p_Unreg.TabIndex = 29
        '
        'lbl_reginfo
        '
        Me.lbl_reginfo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_reginfo.Location = New System.Drawing.Point(9, 17)
        Me.lbl_reginfo.Name = "lbl_reginfo"
        Me.lbl_reginfo.Size = New System.Drawing.Size(356, 21)
        Me.lbl_reginfo.TabIndex = 27
        '
        'btn_unReg
        '
        Me.btn_unReg.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_unReg.Location = New System.Drawing.Point(368, 12)
        Me.btn_unReg.Name = "btn_unReg"
        Me.btn_unReg.Size = New System.Drawing.Size(64, 23)
        Me.btn_unReg.TabIndex = 22
        Me.btn_unReg.Text = "反注册"
        Me.btn_unReg.UseVisualStyleBackColor = True
        '
        'p_MachineReg
        '
        Me.p_MachineReg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.p_MachineReg.Controls.Add(Me.TextBox6)
        Me.p_MachineReg.Controls.Add(Me.tb_UserName)
        Me.p_MachineReg.Controls.Add(Me.Label14)
        Me.p_MachineReg.Controls.Add(Me.btn_checkJuanZhen)
        Me.p_MachineReg.Controls.Add(Me.SerialNumberTextBox)
        Me.p_MachineReg.Controls.Add(Me.Label13)
        Me.p_MachineReg.Location = New System.Drawing.Point(17, 85)
        Me.p_MachineReg.Name = "p_MachineReg"
        Me.p_MachineReg.Size = New System.Drawing.Size(411, 102)
        Me.p_MachineReg.TabIndex = 28
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.ForeColor = System.Drawing.Color.DarkGreen
        Me.TextBox6.Location = New System.Drawing.Point(62, 78)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(271, 17)
        Me.TextBox6.TabIndex = 29
        Me.TextBox6.Text = "该软件是计算机单机使用的，提供机器号，一个帐号只能注册一部机器。"
        '
        'tb_UserName
        '
        Me.tb_UserName.Location = New System.Drawing.Point(62, 4)
        Me.tb_UserName.Name = "tb_UserName"
        Me.tb_UserName.Size = New System.Drawing.Size(267, 21)
        Me.tb_UserName.TabIndex = 28
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(9, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 12)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "帐   户 "
        '
        'btn_checkJuanZhen
        '
        Me.btn_checkJuanZhen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_checkJuanZhen.Location = New System.Drawing.Point(337, 31)
        Me.btn_checkJuanZhen.Name = "btn_checkJuanZhen"
        Me.btn_checkJuanZhen.Size = New System.Drawing.Size(53, 23)
        Me.btn_checkJuanZhen.TabIndex = 22
        Me.btn_checkJuanZhen.Text = "注册"
        Me.btn_checkJuanZhen.UseVisualStyleBackColor = True
        '
        'SerialNumberTextBox
        '
        Me.SerialNumberTextBox.Location = New System.Drawing.Point(62, 32)
        Me.SerialNumberTextBox.Multiline = True
        Me.SerialNumberTextBox.Name = "SerialNumberTextBox"
        Me.SerialNumberTextBox.Size = New System.Drawing.Size(267, 38)
        Me.SerialNumberTextBox.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(9, 37)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 12)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "注册码"
        '
        'lbl_regStat
        '
        Me.lbl_regStat.Location = New System.Drawing.Point(25, 26)
        Me.lbl_regStat.Name = "lbl_regStat"
        Me.lbl_regStat.Size = New System.Drawing.Size(402, 48)
        Me.lbl_regStat.TabIndex = 0
        Me.lbl_regStat.Text = "感谢您的使用！本软件的试用期已经结束了，我们期待您的支持！" + vbCrLf + vbCrLf + "需要购买注册，请点击链接""购买页面""。了解我们，请点击""主页"""
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel2.Location = New System.Drawing.Point(35, 268)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel2.TabIndex = 4
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "主页"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.Location = New System.Drawing.Point(82, 268)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "购买页面"
        '
        'SoftReg_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 298)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Name = "SoftReg_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "软件注册"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.p_Unreg.ResumeLayout(False)
        Me.p_MachineReg.ResumeLayout(False)
        Me.p_MachineReg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_regStat As System.Windows.Forms.Label
    Friend WithEvents p_Unreg As System.Windows.Forms.Panel
    Friend WithEvents lbl_reginfo As System.Windows.Forms.Label
    Friend WithEvents btn_unReg As System.Windows.Forms.Button
    Friend WithEvents p_MachineReg As System.Windows.Forms.Panel
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents tb_UserName As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btn_checkJuanZhen As System.Windows.Forms.Button
    Friend WithEvents SerialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
End Namespace
