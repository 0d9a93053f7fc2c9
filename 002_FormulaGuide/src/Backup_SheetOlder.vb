' Finds the backup worksheet by its fixed name and deletes it, returning True whether or not one
' existed and False after any error. If the workbook was already saved, it is saved again so that
' removing the sheet leaves it unchanged.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Namespace FormulaGuide
Module Backup_SheetOlder

    Const m_BackupSheetName As String = "FFCell-Backup-N4kgHiK7N2lqA"

    '清除 Sheet 的备份工作表
    Public Function ClearBackupSheet(wb As Workbook) As Boolean
        On Error GoTo L0

        For c As Int64 = wb.Worksheets.Count To 1 Step -1
            If wb.Worksheets(c).name = m_BackupSheetName Then
                Dim saved As Boolean = wb.Saved
                ' Alerts are off so that Excel deletes the sheet without showing a confirmation
                ' prompt.
                xlApp.DisplayAlerts = False
                wb.Worksheets(c).Visible = True
                wb.Worksheets(c).Delete()
                xlApp.DisplayAlerts = True
                If saved Then
                    wb.Save()
                    wb.Saved = True
                End If
                Exit For    ' 一个表只允许一个备份工作表
            End If
        Next

        Return True

L0:
        ' Any failure is logged and reported as False, not raised; alerts are turned back on.
        Call Comm.PR("ClearBackupSheet: " & Err.Description)
        xlApp.DisplayAlerts = True
        Return False
    End Function


End Module
End Namespace
