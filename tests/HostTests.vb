Imports System.IO
Imports ExcelHost

''' <summary>
''' The stand-in host: a sheet from a tab-separated file, a ribbon click through the host's
''' dispatch, and its Undo button.
''' </summary>
Public Class HostTests
    <Fact>
    Public Sub Host_LoadsSheet_RibbonClickOpensDialog_UndoButtonRestores()
        Dim file As String = Path.Combine(Path.GetTempPath(), "scores.tsv")
        ' Two lines: a header, then a row whose third field is a formula, so the loader must keep
        ' formulas as formulas rather than text.
        IO.File.WriteAllText(file, "Name" & vbTab & "Score" & vbLf & "Ann" & vbTab & "90" & vbTab & "=B2*2" & vbLf)
        Dim ws As Excel.Worksheet = Program.OpenTextFile(App, file).Worksheets(1)
        ' The sheet is named after the file without its extension.
        Assert.Equal("scores", ws.Name)
        Assert.Equal("=B2*2", ws.Range("C2").Formula)

        Using w As New HostWindow(App, AddIn)
            w.Show()
            ws.Range("B2").Select()
            ' Forms open now are noted so the one the ribbon click opens is the only new form.
            Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
            ' The click goes through the host's dispatch with the control id and its tag, as the
            ' ribbon would send them; the selected B2 becomes the dialog's source.
            RibbonDispatch.Invoke(AddIn.RibbonExtensibility, "btn_lg", "btn_lg_102", "102")
            Using f As Form_LogicIsNumber = DirectCast(Application.OpenForms.Cast(Of Form).Except(before).Single(), Form_LogicIsNumber)
                Assert.Equal("$B$2", f.Textbox_rng1.GetRange().Address)
                f.Textbox_rng3.Init(ws.Range("C2"))
                Using New MsgBoxAnswer()
                    f.Button1.PerformClick()
                End Using
            End Using
            w.RefreshAll()
            Assert.Equal("=ISNUMBER(B2)", w.Grid(2, 1).Value)

            ' The button's caption names the last undoable action, so it must read the label the
            ' dialog registered.
            Dim undo As Button = FindUndo(w)
            Assert.Equal("撤销: 判断是否为数字", undo.Text)
            undo.PerformClick()
            Assert.Equal("=B2*2", ws.Range("C2").Formula)
            Assert.Equal("=B2*2", w.Grid(2, 1).Value)
        End Using
    End Sub

    ''' <summary>
    ''' Depth-first over the control tree; returns the first Button whose text starts with 撤销, or
    ''' Nothing when no control in the tree has one.
    ''' </summary>
    Private Shared Function FindUndo(ByVal parent As Control) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.StartsWith("撤销") Then Return c
            Dim b As Button = FindUndo(c)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function
End Class
