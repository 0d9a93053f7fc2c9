Namespace FormulaGuide
''' <summary>
''' Settings, About and registration on three tabs. A setting is saved as soon as its box changes.
''' </summary>
Public Class Setting_Form

    ''' <summary>
    ''' ShowAbout and ShowReg only pick a tab; the caller still has to show the form.
    ''' </summary>
    Public Sub ShowAbout()
        TabControl1.SelectedTab = TabPage2
    End Sub

    Public Sub ShowReg()
        TabControl1.SelectedTab = TabPage3
    End Sub

    ' True while Load shows the stored values, so the boxes' CheckedChanged writes nothing then.
    Private m_Loading As Boolean = False

    Private Sub Setting_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_Loading = True
        CheckBox_EnableUndo.Checked = Backup_Sheet.GetSetting_EnableUndo()
        CheckBox_Dpi.Checked = DpiSetting.IsDpiOn()
        CheckBox_Tip.Checked = Tip.ReadIsEnableAllTip()
        ' Cleared right after the three boxes; a box added later must be set above this line, or
        ' its handler will save during load.
        m_Loading = False
        ' The version comes from this assembly's own metadata, e.g. 1.2.0.0.
        Label_Version.Text = "版本：" & GetType(Setting_Form).Assembly.GetName().Version.ToString()
        Label_RegInfo.Text = SoftRegAPI.SoftRegHelper.GetSoftRegDetailInfo()
    End Sub

    Private Sub CheckBox_EnableUndo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_EnableUndo.CheckedChanged
        If m_Loading Then Exit Sub
        ' Both the live flag g_EnableUndo and the stored setting change; the other two boxes each
        ' make a single call.
        Backup_Sheet.g_EnableUndo = CheckBox_EnableUndo.Checked
        Backup_Sheet.WriteSetting_EnableUndo(CheckBox_EnableUndo.Checked)
    End Sub

    Private Sub CheckBox_Dpi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Dpi.CheckedChanged
        If m_Loading Then Exit Sub
        DpiSetting.SetDPI(CheckBox_Dpi.Checked)
    End Sub

    Private Sub CheckBox_Tip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Tip.CheckedChanged
        If m_Loading Then Exit Sub
        Tip.WriteEnableAllTip(CheckBox_Tip.Checked)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Process.Start hands the address to the shell, which opens it in the default browser.
        System.Diagnostics.Process.Start("http://www.velnomex.com")
    End Sub

    Private Sub Button_Reg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reg.Click
        ' Label_RegInfo is filled only in Load, so it does not change after registering until the
        ' form is opened again.
        VIP.ShowRegDlg()
    End Sub
End Class
End Namespace
