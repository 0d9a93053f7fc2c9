' Writes a BgColorCount worksheet formula into a chosen cell. On load the first range box is
' seeded from the active cell. The OK click reads three ranges and validates them, then builds the
' formula text. It writes that text between a backup call and a completion call, each made under
' the shared lock, and then selects the target cell.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Namespace FormulaGuide
Partial Public Class Form_BgColorCount

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim b_rng As Range = Me.Textbox_rng1.GetRange
        Dim n_rng As Range = Me.Textbox_rng2.GetRange
        Dim f_rng As Range = Me.Textbox_rng3.GetRange

        '检查并开始处理
        If b_rng Is Nothing Then
            Comm.MSGTT("请先选择一个单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        ElseIf n_rng Is Nothing Then
            Comm.MSGTT("还未选择：数据范围", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        ElseIf f_rng Is Nothing Then
            Comm.MSGTT("请先选择一个存放公式的单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If

        ' External addresses include the workbook and sheet, so the same cell address on another
        ' sheet is not rejected.
        If b_rng.Cells(1, 1).Address(External:=True) = f_rng.Cells(1, 1).Address(External:=True) Then
            Comm.MSGTT("存放公式的单元格不能是原单元格", MsgBoxStyle.OkOnly, "公式向导")
            Exit Sub
        End If
        ' From here on, only the top-left cell of each chosen range is used.
        b_rng = b_rng.Cells(1, 1)
        f_rng = f_rng.Cells(1, 1)

        '开始处理
        ' Left empty when the data range is on the target's sheet and workbook, so the bare
        ' address is used.
        Dim ff_book As String = ""    '工作簿名

        '如果是同一个工作簿
        If n_rng.Worksheet.Name = f_rng.Worksheet.Name _
        And n_rng.Worksheet.Parent.name = f_rng.Worksheet.Parent.name Then
            '不命名，采用当前工作薄简化方式
        Else
            '不在同一个工作薄
            ff_book = "'[" & n_rng.Worksheet.Parent.name & "]" & n_rng.Worksheet.Name & "'!"
        End If
        '------------------------------------

        '备份现场
        SyncLock GLB.syncObj
            ' The target cell is backed up before the formula overwrites it, and Backup_DoOK runs
            ' only after the write.
            Backup_Sheet.Backup_RngValue(f_rng)
        End SyncLock

        '填写公式
        With f_rng
            ' The first argument has its dollar signs removed so it shifts when the formula is
            ' filled down, while the data range keeps its absolute address. For example, B2 and
            ' D2:D100 on the same sheet give =BgColorCount(B2,$D$2:$D$100).
            .Formula = "=BgColorCount(" & SheetPrefix(b_rng, f_rng) & b_rng.Address().Replace("$", "") & "," & ff_book & n_rng.Address & ")"
        End With

        '完成
        SyncLock GLB.syncObj
            Backup_Sheet.Backup_DoOK("按背景色求个数")
        End SyncLock
        f_rng.Select()
        Comm.MSGTT("已录入公式到：" & f_rng.Address.Replace("$", "") & "。 接下来请下拉公式即可！", MsgBoxStyle.OkOnly, "公式向导")
        Exit Sub
    End Sub

    Private Sub Form_Logic102_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Textbox_rng1.Init(GLB.xlApp.ActiveCell)
    End Sub

    Private Sub Form_Logic102_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Button1.Focus()
    End Sub

End Class
End Namespace
