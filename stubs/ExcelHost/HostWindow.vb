' Stands in for Excel's window: the add-in's ribbon, Undo, the active sheet in a grid with its sheet tabs,
' the status bar and the add-in's custom task panes.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelHost
''' <summary>
''' The main window, also the IRibbonUI handed to the ribbon's onLoad callback. A timer keeps it in step
''' with the workbook; tests may Show it without Application.Run and call RefreshAll.
''' </summary>
Public Class HostWindow
    Inherits Form
    Implements IRibbonUI
    ''' <summary>
    ''' Only the first 100 rows and 26 columns are shown and edited, far fewer than an Excel sheet;
    ''' selections beyond them are clipped.
    ''' </summary>
    Private Const Rows As Integer = 100, Cols As Integer = 26
    Private ReadOnly m_App As Excel.Application
    Private ReadOnly m_AddIn As AddInBase
    Private ReadOnly m_Ribbon As New TabControl With {.Dock = DockStyle.Top, .Height = 130}
    Private ReadOnly m_Bar As New Panel With {.Dock = DockStyle.Top, .Height = 26}
    Private ReadOnly m_Undo As New Button With {.Text = "撤销", .Dock = DockStyle.Left, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
    Private ReadOnly m_Address As New Label With {.Dock = DockStyle.Left, .Width = 70, .TextAlign = ContentAlignment.MiddleCenter}
    Private ReadOnly m_Formula As New TextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}
    Public ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersWidth = 50}
    Private ReadOnly m_Sheets As New ToolStrip With {.Dock = DockStyle.Bottom, .GripStyle = ToolStripGripStyle.Hidden}
    Private ReadOnly m_Status As New StatusStrip
    Private ReadOnly m_StatusText As New ToolStripStatusLabel
    Private ReadOnly m_Panes As New TabControl With {.Dock = DockStyle.Right, .Visible = False}
    Private ReadOnly m_Timer As New Timer With {.Interval = 500}
    ' What the grid and the tabs last showed, so a refresh changes only what the workbook changed.
    Private m_Filling As Boolean
    Private m_ShownSel, m_ShownTabs As String
    Private m_ShownPanes As New List(Of CustomTaskPane)

    Public Sub New(app As Excel.Application, addIn As AddInBase)
        m_App = app
        m_AddIn = addIn
        Size = New Size(1300, 800)
        For c = 1 To Cols
            Grid.Columns.Add(ChrW(64 + c), ChrW(64 + c))
            Grid.Columns(c - 1).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Grid.Rows.Add(Rows)
        For r = 1 To Rows
            Grid.Rows(r - 1).HeaderCell.Value = CStr(r)
        Next
        m_Bar.Controls.AddRange(New Control() {m_Formula, m_Address, m_Undo})
        m_Status.Items.Add(m_StatusText)
        Controls.AddRange(New Control() {Grid, m_Panes, m_Sheets, m_Status, m_Bar, m_Ribbon})
        AddHandler m_Undo.Click, Sub()
                                     m_App.Undo()
                                     RefreshAll()
                                 End Sub
        AddHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged
        AddHandler Grid.CellValueChanged, AddressOf Grid_CellValueChanged
        AddHandler m_Timer.Tick, Sub() RefreshAll()
        BuildRibbon()
        RefreshAll()
        m_Timer.Start()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then m_Timer.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Tabs, groups, buttons and menus of the ribbon object's XML, a group's controls in columns of three;
    ''' the root's onLoad gets this window.
    ''' </summary>
    Private Sub BuildRibbon()
        Dim ribbon As Object = m_AddIn.RibbonExtensibility
        ' Only the 2009/07 customUI namespace is read; XML in the 2006/01 namespace yields no tabs
        ' here, while Excel loads either.
        Dim ns As XNamespace = "http://schemas.microsoft.com/office/2009/07/customui"
        Dim root As XElement = XElement.Parse(m_AddIn.RibbonExtensibility.GetCustomUI("Microsoft.Excel.Workbook"))
        If root.@onLoad <> "" Then CallByName(ribbon, root.@onLoad, CallType.Method, Me)
        For Each t As XElement In root.Descendants(ns + "tab")
            Dim page As New TabPage(t.@label)
            Dim flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True}
            For Each grp As XElement In t.Elements(ns + "group")
                Dim box As New GroupBox With {.Text = grp.@label, .Height = 100, .Width = 60}
                Dim x0 As Integer = 6, w As Integer = 0, i As Integer = 0
                ' Only button and menu elements become controls; other control types and dynamic
                ' attributes such as getLabel are ignored, unlike Excel.
                For Each x As XElement In grp.Elements().Where(Function(e) e.Name.LocalName = "button" OrElse e.Name.LocalName = "menu")
                    Dim b As Control = MakeButton(ribbon, x)
                    b.Location = New Point(x0, 16 + 26 * (i Mod 3))
                    box.Controls.Add(b)
                    w = Math.Max(w, b.PreferredSize.Width)
                    i += 1
                    If i Mod 3 = 0 Then x0 += w + 4 : w = 0
                Next
                box.Width = Math.Max(60, x0 + w + 6)
                flow.Controls.Add(box)
            Next
            page.Controls.Add(flow)
            m_Ribbon.TabPages.Add(page)
        Next
    End Sub

    ''' <summary>
    ''' A button calls its onAction; a menu drops down its items.
    ''' </summary>
    Private Function MakeButton(ribbon As Object, x As XElement) As Control
        Dim b As New Button With {.Text = x.@label, .Name = x.@id, .AutoSize = True, .Height = 24, .FlatStyle = FlatStyle.Flat}
        b.FlatAppearance.BorderSize = 0
        If x.Name.LocalName = "menu" Then
            Dim drop As New ContextMenuStrip
            drop.Items.AddRange(x.Elements().Select(Function(c) MakeItem(ribbon, c)).ToArray())
            b.Text &= " ▾"
            AddHandler b.Click, Sub() drop.Show(b, 0, b.Height)
        Else
            AddHandler b.Click, Sub() Act(ribbon, x)
        End If
        Return b
    End Function

    Private Function MakeItem(ribbon As Object, x As XElement) As ToolStripItem
        Dim item As New ToolStripMenuItem(x.@label) With {.Name = x.@id}
        If x.Name.LocalName = "menu" Then
            item.DropDownItems.AddRange(x.Elements().Select(Function(c) MakeItem(ribbon, c)).ToArray())
        Else
            AddHandler item.Click, Sub() Act(ribbon, x)
        End If
        Return item
    End Function

    ''' <summary>
    ''' As Excel does with add-in user-interface errors shown: what a callback throws is reported, and the
    ''' window goes on.
    ''' </summary>
    Private Sub Act(ribbon As Object, x As XElement)
        Try
            RibbonDispatch.Invoke(ribbon, x.@onAction, x.@id, x.@tag)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, x.@onAction, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        RefreshAll()
    End Sub

    ''' <summary>
    ''' Unlike Excel, Invalidate re-reads no callbacks: the ribbon stays as built and only the sheet
    ''' view is refreshed.
    ''' </summary>
    Private Sub RibbonInvalidate() Implements IRibbonUI.Invalidate
        RefreshAll()
    End Sub

    Private Sub RibbonInvalidateControl(ControlID As String) Implements IRibbonUI.InvalidateControl
        RefreshAll()
    End Sub

    ''' <summary>
    ''' Shows the workbook's state: sheet tabs, cells (formula text), selection, formula bar, status bar,
    ''' Undo and the visible task panes.
    ''' </summary>
    Public Sub RefreshAll()
        Dim ws As Excel.Worksheet = m_App.ActiveSheet
        Text = m_App.ActiveWorkbook.Name & " - Excel"
        m_Filling = True
        ' Sheet tabs of the active workbook, after a button for each other open workbook (add-ins aside).
        Dim books = m_App.Workbooks.Cast(Of Excel.Workbook).Where(Function(b) Not b.Name.ToLower().Contains(".xla")).ToList()
        Dim sheets = m_App.ActiveWorkbook.Worksheets.Cast(Of Excel.Worksheet).Where(Function(s) s.Visible = Excel.XlSheetVisibility.xlSheetVisible).ToList()
        ' Other open workbooks appear as buttons before the sheet tabs, whereas Excel gives each
        ' workbook its own window.
        Dim tabs As String = String.Join(vbTab, books.Select(Function(b) b.Name).Concat(sheets.Select(Function(s) s.Name))) & vbLf & ws.Name
        If tabs <> m_ShownTabs Then
            m_ShownTabs = tabs
            m_Sheets.Items.Clear()
            For Each b In books.Where(Function(x) books.Count > 1 AndAlso x IsNot m_App.ActiveWorkbook)
                m_Sheets.Items.Add("[" & b.Name & "]", Nothing, Sub() ShowSheet(b.ActiveSheet))
            Next
            For Each s In sheets
                m_Sheets.Items.Add(New ToolStripButton(s.Name, Nothing, Sub() ShowSheet(s)) With {.Checked = s Is ws})
            Next
        End If
        If Not Grid.IsCurrentCellInEditMode Then
            Dim v As Array = ws.Range(ws.Cells(1, 1), ws.Cells(Rows, Cols)).Formula
            For r = 1 To Rows
                For c = 1 To Cols
                    If Not Equals(Grid(c - 1, r - 1).Value, v.GetValue(r, c)) Then Grid(c - 1, r - 1).Value = v.GetValue(r, c)
                Next
            Next
            Dim sel As Excel.Range = m_App.Selection
            If sel.Address(External:=True) <> m_ShownSel Then
                m_ShownSel = sel.Address(External:=True)
                Grid.ClearSelection()
                For i = 1 To sel.Areas.Count
                    Dim a As Excel.Range = sel.Areas(i)
                    For r = a.Row To Math.Min(Rows, a.Row + CInt(a.Rows.Count) - 1)
                        For c = a.Column To Math.Min(Cols, a.Column + CInt(a.Columns.Count) - 1)
                            If i = 1 AndAlso r = a.Row AndAlso c = a.Column Then Grid.CurrentCell = Grid(c - 1, r - 1)
                            Grid(c - 1, r - 1).Selected = True
                        Next
                    Next
                Next
            End If
        End If
        m_Filling = False
        m_Address.Text = m_App.ActiveCell.Address(False, False)
        m_Formula.Text = m_App.ActiveCell.Formula
        m_StatusText.Text = If(TypeOf m_App.StatusBar Is String, CStr(m_App.StatusBar), "就绪")
        m_Undo.Enabled = m_App.UndoText <> ""
        m_Undo.Text = If(m_Undo.Enabled, "撤销: " & m_App.UndoText, "撤销")
        Dim panes As List(Of CustomTaskPane) = m_AddIn.CustomTaskPanes.Cast(Of CustomTaskPane).Where(Function(p) p.Visible).ToList()
        If Not panes.SequenceEqual(m_ShownPanes) Then
            m_ShownPanes = panes
            m_Panes.TabPages.Clear()
            For Each p In panes
                Dim page As New TabPage(p.Title)
                p.Control.Dock = DockStyle.Fill
                page.Controls.Add(p.Control)
                m_Panes.TabPages.Add(page)
            Next
            m_Panes.Width = If(panes.Count = 0, 0, panes.Max(Function(p) p.Width))
            m_Panes.Visible = panes.Count > 0
        End If
    End Sub

    Private Sub ShowSheet(ws As Excel.Worksheet)
        ws.Activate()
        RefreshAll()
    End Sub

    ''' <summary>
    ''' The grid's selection becomes the sheet's: the block from its top-left to its bottom-right cell.
    ''' </summary>
    Private Sub Grid_SelectionChanged(sender As Object, e As EventArgs)
        If m_Filling OrElse Grid.SelectedCells.Count = 0 Then Return
        Dim cells = Grid.SelectedCells.Cast(Of DataGridViewCell)()
        Dim ws As Excel.Worksheet = m_App.ActiveSheet
        ws.Range(ws.Cells(cells.Min(Function(x) x.RowIndex) + 1, cells.Min(Function(x) x.ColumnIndex) + 1),
                 ws.Cells(cells.Max(Function(x) x.RowIndex) + 1, cells.Max(Function(x) x.ColumnIndex) + 1)).Select()
        m_ShownSel = m_App.Selection.Address(External:=True)
        m_Address.Text = m_App.ActiveCell.Address(False, False)
        m_Formula.Text = m_App.ActiveCell.Formula
    End Sub

    ''' <summary>
    ''' Typed text goes into the cell: a formula when it starts with "=", else a value.
    ''' </summary>
    Private Sub Grid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
        If m_Filling OrElse e.RowIndex < 0 Then Return
        Dim typed As String = CStr(Grid(e.ColumnIndex, e.RowIndex).Value)
        Dim cell As Excel.Range = m_App.ActiveSheet.Cells(e.RowIndex + 1, e.ColumnIndex + 1)
        If typed IsNot Nothing AndAlso typed.StartsWith("=") Then cell.Formula = typed Else cell.Value = typed
        BeginInvoke(New MethodInvoker(AddressOf RefreshAll))
    End Sub
End Class
End Namespace
