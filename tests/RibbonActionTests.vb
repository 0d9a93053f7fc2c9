''' <summary>
''' The ribbon handlers that change the selection in place, and the settings and registration
''' pages, through Connect_2007 as the ribbon calls them.
''' </summary>
Public Class RibbonActionTests
    ''' <summary>
    ''' A1 holds a number, B1 a formula that fails, B2 text, A2 nothing, and C3 lies outside the
    ''' selected A1:B2, so each handler's effect on every kind of cell, and its limit to the
    ''' selection, can be checked.
    ''' </summary>
    Private Shared Function Block() As Excel.Worksheet
        Dim ws As Excel.Worksheet = NewSheet()
        ws.Range("A1").Value = 3.14159
        ws.Range("B1").Formula = "=A1/0"
        ws.Range("B2").Value = "text"
        ws.Range("C3").Value = 1
        ws.Range("A1:B2").Select()
        Return ws
    End Function

    <Fact>
    Public Sub IfError_AddWrapsFormulas_DelUnwraps_UndoRestores()
        Dim ws As Excel.Worksheet = Block()
        ' A prompt answered with Nothing, as when it is cancelled, leaves every cell as it was.
        App.InputBoxHandler = Function(prompt, title, def, type) Nothing
        Connect_2007.btn_lg(202)
        Assert.Equal("=A1/0", ws.Range("B1").Formula)

        App.InputBoxHandler = Function(prompt, title, def, type) "N/A,x"
        Connect_2007.btn_lg(202)
        ' Only the formula cell is wrapped, and the answer is quoted whole, comma included; the
        ' number, blank and text cells checked below stay.
        Assert.Equal("=iferror(A1/0,""N/A,x"")", ws.Range("B1").Formula)
        Assert.Equal("3.14159", ws.Range("A1").Formula)
        Assert.Equal("", ws.Range("A2").Formula)
        Assert.Equal("text", ws.Range("B2").Formula)

        ws.Range("A2").Formula = "=iferror(A1,0)+iferror(B1,0)"
        ' A2 uses iferror only inside a larger formula; the test expects it untouched while B1,
        ' which is wholly one iferror call, is unwrapped.
        Connect_2007.btn_lg(203)
        Assert.Equal("=A1/0", ws.Range("B1").Formula)
        Assert.Equal("=iferror(A1,0)+iferror(B1,0)", ws.Range("A2").Formula)
        Assert.Equal("删除iferror函数", App.UndoText)
        App.Undo()
        Assert.Equal("=iferror(A1/0,""N/A,x"")", ws.Range("B1").Formula)
        App.InputBoxHandler = Nothing
    End Sub

    <Fact>
    Public Sub Round_AddWrapsNumbers_DelUnwraps_UndoRestores()
        Dim ws As Excel.Worksheet = Block()
        ' The prompt answers "-2"; the constant in A1 is expected as round(3.14159,2), while text,
        ' blank and out-of-selection cells stay.
        App.InputBoxHandler = Function(prompt, title, def, type) "-2"
        Connect_2007.btn_lg(205)
        Assert.Equal("=round(3.14159,2)", ws.Range("A1").Formula)
        Assert.Equal("text", ws.Range("B2").Formula)
        Assert.Equal("", ws.Range("A2").Formula)
        Assert.Equal("1", ws.Range("C3").Formula)

        ws.Range("A2").Formula = "=round(A1,2)*round(B1,2)"
        ' Unwrapping restores the bare constant in A1 and again leaves A2, whose round calls sit
        ' inside a product.
        Connect_2007.btn_lg(206)
        Assert.Equal("3.14159", ws.Range("A1").Formula)
        Assert.Equal("=round(A1,2)*round(B1,2)", ws.Range("A2").Formula)
        App.Undo()
        Assert.Equal("=round(3.14159,2)", ws.Range("A1").Formula)
        App.InputBoxHandler = Nothing
    End Sub

    <Fact>
    Public Sub SettingForm_WritesSettings_AndReadsThemBack()
        App.ToString()
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Connect_2007.btn_SettingCenter_act(Nothing)
        ' The checks below run only after this Using block has disposed the form, so the changes
        ' must already be stored by then.
        Using f As Form = Application.OpenForms.Cast(Of Form).Except(before).Single()
            Ctl(Of CheckBox)(f, "CheckBox_EnableUndo").Checked = False
            Ctl(Of CheckBox)(f, "CheckBox_Dpi").Checked = True
            Ctl(Of CheckBox)(f, "CheckBox_Tip").Checked = False
        End Using
        Try
            Assert.False(Backup_Sheet.g_EnableUndo)
            Assert.False(Backup_Sheet.GetSetting_EnableUndo())
            Assert.True(DpiSetting.IsDpiOn())
            Assert.False(Tip.ReadIsEnableAllTip())
            ' A fresh form reads the stored settings back into its boxes.
            Using f As New Setting_Form()
                f.Show()
                Assert.False(f.CheckBox_EnableUndo.Checked)
                Assert.True(f.CheckBox_Dpi.Checked)
                Assert.False(f.CheckBox_Tip.Checked)
            End Using
        Finally
            ' The settings outlive the test, so the defaults are written back even when an
            ' assertion fails.
            Backup_Sheet.WriteSetting_EnableUndo(True)
            Backup_Sheet.g_EnableUndo = True
            DpiSetting.SetDPI(False)
            Tip.WriteEnableAllTip(True)
        End Try
    End Sub

    <Fact>
    Public Sub SoftReg_OpensRegistrationPageWithState()
        App.ToString()
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Connect_2007.btn_SoftReg()
        Using f As Setting_Form = DirectCast(Application.OpenForms.Cast(Of Form).Except(before).Single(), Setting_Form)
            ' The registration handler opens the settings form on its third page rather than a
            ' form of its own.
            Assert.Same(f.TabPage3, f.TabControl1.SelectedTab)
            Assert.Equal(SoftRegAPI.SoftRegHelper.GetSoftRegDetailInfo(), f.Label_RegInfo.Text)
        End Using
    End Sub
End Class
