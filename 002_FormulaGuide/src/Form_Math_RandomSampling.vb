' Builds a RandomSampling worksheet formula from a chosen source range, a sample count and a
' duplicates flag, and writes it into a target cell. On load the source box is filled from the
' current Excel selection. Clicking Button1 checks both ranges, backs up the target's value,
' writes the formula, then calls Backup_DoOK.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Public Class Form_Math_RandomSampling

    '-----------------------------------------------------------
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim Rng As Excel.Range = Textbox_rng1.GetRange
        Dim RngTo As Excel.Range
        Dim c As String
        Dim b As Boolean
        '...............................
        If Rng Is Nothing Then
            Comm.MSGTT("请先选择一块区域", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        '...............................
        RngTo = Textbox_rng3.GetRange
        If RngTo Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Return
        End If
        '...............................
        c = TextBox_Num1.GetNum  '抽取个数
        b = Me.CheckBox1.Checked '是否允许重复
        '...............................
        RngTo = RngTo.Cells(1, 1)
        ' The target's value is backed up before the formula overwrites it.
        Backup_Sheet.Backup_RngValue(RngTo)
        ' Removing "$" turns "$A$1:$B$10" into "A1:B10", and the Boolean concatenates as True or
        ' False, giving e.g. RandomSampling(A1:B10,3,False) after any SheetPrefix text.
        RngTo.Formula = "=RandomSampling(" & SheetPrefix(Rng, RngTo) & Rng.Address.Replace("$", "") & _
                        "," & c & "," & b & ")"
        Backup_Sheet.Backup_DoOK("随机抽取")
        RngTo.Select()
        '...............................
        Comm.MSGTT("公式设置完成！", MsgBoxStyle.OkOnly, "公式向导")
        '...............................
    End Sub
    '----------------------------------------------------------------------------
    '加载初始化
    Private Sub Form_Logic102_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.Selection)
    End Sub
    '----------------------------------------------------------------------------
    Private Sub Form_Logic102_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Button1.Focus()
    End Sub
End Class
End Namespace
