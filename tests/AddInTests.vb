Imports System.ComponentModel
Imports System.Reflection

Public Class AddInTests
    ''' <summary>
    ''' Types the address into the single inner TextBox of the Textbox_rng, as a user would, then
    ''' lets the control resolve it itself; Single() fails the test if the composite holds other
    ''' than one TextBox, and the result is Nothing when the text is no address.
    ''' </summary>
    Private Shared Function TypeInto(ByVal box As Textbox_rng, ByVal address As String) As Excel.Range
        box.Controls.OfType(Of TextBox)().Single().Text = address
        Return box.GetRange()
    End Function

    <Fact>
    Public Sub GetComment_WritesFormula_ThenUndoRestoresTarget()
        Dim ws As Excel.Worksheet = NewSheet()
        ws.Range("C3").Value = "old"
        ' The selection, not any field, supplies the source: only the target is filled, yet the
        ' expected formula reads B2.
        ws.Range("B2").Select()
        ' MsgBoxAnswer gathers the texts of message boxes shown inside its scope, so the assertion
        ' pins exactly one success message.
        Using f As New Form_GetComment(), answer As New MsgBoxAnswer()
            f.Show()
            f.Textbox_rng3.Init(ws.Range("C3"))
            f.Button1.PerformClick()
            Assert.Equal({"公式设置完成！"}, answer.Texts)
        End Using
        Assert.Equal("=GetComment(B2)", ws.Range("C3").Formula)
        Assert.Equal("提取批注内容", App.UndoText)

        ' Undo runs the undo workbook's macro, which calls the add-in's Addin_UndoCall.
        App.Undo()
        Assert.Equal("old", ws.Range("C3").Formula)
    End Sub

    <Fact>
    Public Sub BackupRngValue_WithUndoOff_DoesNothing()
        Dim ws As Excel.Worksheet = NewSheet()
        ws.Range("A1").Value = "old"
        ' The flag is shared static state, so the Finally must turn it back on or later undo tests
        ' would find nothing backed up.
        Backup_Sheet.g_EnableUndo = False
        Try
            Assert.False(Backup_Sheet.Backup_RngValue(ws.Range("A1")))
            ws.Range("A1").Value = "new"
            Assert.False(Backup_Sheet.Backup_DoOK("x"))
            ' Calls the add-in's undo entry late-bound through its COM add-in object; since no
            ' backup was taken, A1 keeps "new".
            App.COMAddIns.Item("FormulaGuide").Object.Addin_UndoCall()
            Assert.Equal("new", ws.Range("A1").Formula)
        Finally
            Backup_Sheet.g_EnableUndo = True
        End Try
    End Sub

    <Fact>
    Public Sub GetComment_RefusesMissingOrSameTarget()
        Dim ws As Excel.Worksheet = NewSheet()
        ws.Range("B2").Select()
        Using f As New Form_GetComment(), answer As New MsgBoxAnswer()
            f.Show()
            f.Button1.PerformClick()
            ' The first click had no target at all; this one names a block whose top-left cell is
            ' the source B2, giving the second refusal.
            f.Textbox_rng3.Init(ws.Range("B2:C3"))
            f.Button1.PerformClick()
            Assert.Equal({"请先选择一个存放公式的单元格", "存放公式的单元格不能是原单元格"}, answer.Texts)
        End Using
        Assert.Equal("", ws.Range("B2").Formula)
    End Sub

    <Fact>
    Public Sub RangeOp_ReadsAndWritesABlock()
        Dim ws As Excel.Worksheet = NewSheet()
        ws.Range("A1").Value = 1
        ws.Range("B1").Formula = "=A1*2"
        ws.Range("A2").Value = "x"
        Dim op As New RangeOp(ws.Range("A1:B2"))
        ' Write before Read is refused because no block has been loaded yet.
        Assert.False(op.Write(True))
        Assert.True(op.Read())
        Assert.Equal(2, op.rows)
        Assert.Equal(2, op.cols)
        ' fml is indexed (row, column) from 1, so (1, 2) is B1.
        Assert.Equal("=A1*2", op.fml(1, 2))
        op.fml(2, 2) = "=A2&B1"
        Assert.True(op.Write(True))
        Assert.Equal("=A2&B1", ws.Range("B2").Formula)
        ' Only B2 was changed in the array; B1 still holds its own formula after the whole block
        ' is written back.
        Assert.Equal("=A1*2", ws.Range("B1").Formula)
        Assert.False(New RangeOp(Nothing).Read())
    End Sub

    <Fact>
    Public Sub GetSelectionValid_TrimsToUsedRange()
        Dim ws As Excel.Worksheet = NewSheet()
        ws.Range("A1").Value = 1
        ws.Range("B3").Value = 2
        ws.Range("A:A").Select()
        ' The used range is A1:B3, so the whole-column selection is cut to rows 1 to 3 of column
        ' A; a selection wholly outside it yields Nothing.
        Assert.Equal("$A$1:$A$3", ExcelHelper.GetSelectionValid().Address)
        ws.Range("D5:E6").Select()
        Assert.Null(ExcelHelper.GetSelectionValid())
    End Sub

    <Fact>
    Public Sub TextboxRng_ResolvesTypedAddress_AndRefusesGarbage()
        NewSheet()
        Using box As New Textbox_rng()
            Dim rng As Excel.Range = TypeInto(box, "'Sheet2'!B3")
            Assert.Equal("Sheet2", rng.Worksheet.Name)
            Assert.Equal("$B$3", rng.Address)
            Assert.Null(TypeInto(box, "B3+"))
        End Using
    End Sub

    <Fact>
    Public Sub PickText_KeepsOnlyCellAndRangeAddresses()
        ' The pattern Parameter_Extract_Form checks a default value with.
        Dim s As String = "([A-Za-z]{1,3}[1-9][0-9]*|(:[A-Za-z]{1,3}[1-9][0-9]*))|([A-Za-z]{1,3}:[A-Za-z]{1,3})|([1-9][0-9]*:[1-9][0-9]*)"
        For Each ok As String In {"A1", "A1:B4", "A:A", "2:2"}
            Assert.Equal(ok, Comm.pickText(ok, s))
        Next
        Assert.NotEqual("A1+B2", Comm.pickText("A1+B2", s))
    End Sub

    <Fact>
    Public Sub MyFormHelpButton_AsksHelpServiceForFormName()
        App.ToString()
        Using f As New Form_GetComment()
            ' OnHelpButtonClicked is protected on Form, so reflection raises it as a click on the
            ' title-bar help button would; the request is expected to carry the form's type name.
            GetType(Form).GetMethod("OnHelpButtonClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New CancelEventArgs()})
        End Using
        Assert.Contains("/tip?formname=Form_GetComment", StandIn.Server.Requests)
    End Sub
End Class
