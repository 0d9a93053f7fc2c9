' Stand-in for Excel's object model (Microsoft.Office.Interop.Excel): the members FormulaGuide calls, over a real
' in-memory workbook. Formulas are stored, not calculated: a formula cell's Value is its formula text.
' Workbooks open and save in a plain text form, one line each:
'   sheet<TAB>name            starts a sheet
'   A1<TAB>text               a cell, as typed (=... is a formula; \t \n \r \\ escaped)
'   macro<TAB>name<TAB>ProgId<TAB>method   a macro that calls method on COMAddIns(ProgId).Object
Imports System.Text.RegularExpressions
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.Excel

Public Enum XlCalculation
    xlCalculationAutomatic = -4105
    xlCalculationManual = -4135
End Enum

Public Enum XlDirection
    xlDown = -4121
    xlToLeft = -4159
    xlToRight = -4161
    xlUp = -4162
End Enum

Public Enum XlReferenceStyle
    xlA1 = 1
End Enum

Public Enum XlCellType
    xlCellTypeVisible = 12
End Enum

Public Enum XlSheetVisibility
    xlSheetVisible = -1
    xlSheetHidden = 0
End Enum

Public Enum XlPasteType
    xlPasteAll = -4104
    xlPasteFormats = -4122
End Enum

Public Enum XlPasteSpecialOperation
    xlPasteSpecialOperationNone = -4142
End Enum

Public Class Application
    Public ReadOnly Property Workbooks As Workbooks
    Public ReadOnly Property AddIns As New AddIns
    Public ReadOnly Property COMAddIns As New COMAddIns
    Public ReadOnly Property WorksheetFunction As New WorksheetFunction
    Public ReadOnly Property ErrorCheckingOptions As New ErrorCheckingOptions
    Public ReadOnly Property Version As String = "16.0"
    ' Its 21st character tells 64-bit ("1") from 32-bit ("0") Excel.
    Public ReadOnly Property ProductCode As String = "{90160000-000F-0000-" & If(Environment.Is64BitProcess, "1", "0") & "000-0000000FF1CE}"
    Public Property ScreenUpdating As Boolean = True
    Public Property DisplayAlerts As Boolean = True
    Public Property EnableEvents As Boolean = True
    Public Property Calculation As XlCalculation = XlCalculation.xlCalculationAutomatic
    ''' <summary>
    ''' The status bar text, or False for Excel's own.
    ''' </summary>
    Public Property StatusBar As Object = False
    ''' <summary>
    ''' Answers InputBox in place of the user: (prompt, title, default, type) gives what was typed (or a Range),
    ''' Nothing for Cancel. While unset, a dialog asks.
    ''' </summary>
    Public Property InputBoxHandler As Func(Of String, String, Object, Integer, Object)
    Friend m_Active As Workbook
    Friend m_Clip As Range
    Private m_Undo As String()

    Public Sub New()
        Workbooks = New Workbooks(Me)
    End Sub

    Public ReadOnly Property ActiveWorkbook As Workbook
        Get
            Return m_Active
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return m_Active?.ActiveSheet
        End Get
    End Property

    Public ReadOnly Property Selection As Range
        Get
            Return ActiveSheet?.m_Sel
        End Get
    End Property

    Public ReadOnly Property ActiveCell As Range
        Get
            Return Selection?.Cells(1, 1)
        End Get
    End Property

    ''' <summary>
    ''' A range of the active sheet, or of the sheet its address names ("'Sheet 2'!A1", "[Book1]Sheet1!A1:B2").
    ''' </summary>
    Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
        Get
            Return ActiveSheet.Range(Cell1, Cell2)
        End Get
    End Property

    Public Property CutCopyMode As Object
        Get
            Return If(m_Clip Is Nothing, CObj(False), 1)
        End Get
        Set(value As Object)
            If Not CBool(value) Then m_Clip = Nothing
        End Set
    End Property

    Public Function Intersect(Arg1 As Range, Arg2 As Range) As Range
        If Arg1.m_Ws IsNot Arg2.m_Ws Then Return Nothing
        Dim l As New List(Of Area)
        For Each a In Arg1.m_Areas
            For Each b In Arg2.m_Areas
                Dim x As New Area(Math.Max(a.R1, b.R1), Math.Max(a.C1, b.C1), Math.Min(a.R2, b.R2), Math.Min(a.C2, b.C2))
                If x.R1 <= x.R2 AndAlso x.C1 <= x.C2 Then l.Add(x)
            Next
        Next
        Return If(l.Count = 0, Nothing, New Range(Arg1.m_Ws, l.ToArray()))
    End Function

    ''' <summary>
    ''' Cancel gives False. Type 8 gives a Range (the answer is an address), Type 1 a number, others the text.
    ''' </summary>
    Public Function InputBox(Prompt As String, Optional Title As Object = Nothing, Optional [Default] As Object = Nothing, Optional Left As Object = Nothing, Optional Top As Object = Nothing, Optional HelpFile As Object = Nothing, Optional HelpContextID As Object = Nothing, Optional Type As Object = Nothing) As Object
        Dim t As Integer = If(Type Is Nothing, 2, CInt(Type))
        Dim ans As Object = If(InputBoxHandler IsNot Nothing, InputBoxHandler(Prompt, CStr(Title), [Default], t), AskText(Prompt, CStr(Title), CStr([Default])))
        If ans Is Nothing Then Return False
        If t = 8 AndAlso Not TypeOf ans Is Range Then Return Range(ans)
        If t = 1 Then Return CDbl(ans)
        Return ans
    End Function

    Private Shared Function AskText(prompt As String, title As String, text As String) As String
        Using f As New Form With {.Text = If(title = "", "Input", title), .ClientSize = New Drawing.Size(360, 110), .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen, .MinimizeBox = False, .MaximizeBox = False}
            Dim box As New TextBox With {.Text = text, .Left = 10, .Top = 40, .Width = 340}
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Left = 190, .Top = 75}
            Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Left = 275, .Top = 75}
            f.Controls.AddRange(New Control() {New Label With {.Text = prompt, .Left = 10, .Top = 10, .Width = 340}, box, ok, cancel})
            f.AcceptButton = ok
            f.CancelButton = cancel
            Return If(f.ShowDialog() = DialogResult.OK, box.Text, Nothing)
        End Using
    End Function

    ''' <summary>
    ''' Names the Undo command Text and makes it run the macro Procedure.
    ''' </summary>
    Public Sub OnUndo(Text As String, Procedure As String)
        m_Undo = {Text, Procedure}
    End Sub

    ''' <summary>
    ''' What OnUndo named the Undo command; Nothing when there is nothing to undo.
    ''' </summary>
    Public ReadOnly Property UndoText As String
        Get
            Return m_Undo?(0)
        End Get
    End Property

    ''' <summary>
    ''' The Undo command: runs the macro OnUndo registered, once.
    ''' </summary>
    Public Sub Undo()
        If m_Undo Is Nothing Then Return
        Dim proc As String = m_Undo(1)
        m_Undo = Nothing
        Run(proc)
    End Sub

    ''' <summary>
    ''' Runs a macro of an open workbook, named "Book!Macro" or "Macro".
    ''' </summary>
    Public Function Run(Macro As String) As Object
        Dim i As Integer = Macro.LastIndexOf("!"c)
        Dim book As String = If(i < 0, Nothing, Macro.Substring(0, i).Trim("'"c))
        For Each wb As Workbook In Workbooks
            Dim m As String() = Nothing
            If (book Is Nothing OrElse String.Equals(wb.Name, book, StringComparison.OrdinalIgnoreCase)) AndAlso wb.m_Macros.TryGetValue(Macro.Substring(i + 1), m) Then
                Return CallByName(COMAddIns.Item(m(0)).Object, m(1), CallType.Method)
            End If
        Next
        Throw New System.Runtime.InteropServices.COMException("Cannot run the macro '" & Macro & "'.")
    End Function
End Class

Public Class ErrorCheckingOptions
    Public Property EmptyCellReferences As Boolean = True
End Class

Public Class AddIn
    Public ReadOnly Property Name As String
    Public ReadOnly Property FullName As String
    Public ReadOnly Property progID As String
    Public Property Installed As Boolean

    Friend Sub New(name As String)
        Me.Name = name
        FullName = name
        progID = name
    End Sub
End Class

Public Class AddIns
    Implements IEnumerable
    Private ReadOnly m_List As New List(Of AddIn)

    Public ReadOnly Property Count As Integer
        Get
            Return m_List.Count
        End Get
    End Property

    ''' <summary>
    ''' Lists an add-in by file name or ProgID; the stand-in takes any name.
    ''' </summary>
    Public Function Add(Filename As String) As AddIn
        Dim a As New AddIn(Filename)
        m_List.Add(a)
        Return a
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_List.GetEnumerator()
    End Function
End Class

Public Class WorksheetFunction
    ''' <summary>
    ''' Counts the non-empty cells of range arguments and every other argument given.
    ''' </summary>
    Public Function CountA(ParamArray Args() As Object) As Double
        Dim n As Double = 0
        For Each a In Args
            Dim r As Range = TryCast(a, Range)
            If r IsNot Nothing Then
                n += r.m_Ws.m_Cells.Where(Function(kv) kv.Value.Value IsNot Nothing AndAlso r.Holds(kv.Key)).Count()
            ElseIf a IsNot Nothing Then
                n += 1
            End If
        Next
        Return n
    End Function
End Class

Public Class Workbooks
    Implements IEnumerable
    Private ReadOnly m_App As Application
    Friend ReadOnly m_List As New List(Of Workbook)
    Private m_Made As Integer

    Friend Sub New(app As Application)
        m_App = app
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return m_List.Count
        End Get
    End Property

    ''' <summary>
    ''' Index is a 1-based position or a workbook name.
    ''' </summary>
    Default Public ReadOnly Property Item(Index As Object) As Workbook
        Get
            If TypeOf Index Is String Then Return m_List.First(Function(w) String.Equals(w.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
            Return m_List(CInt(Index) - 1)
        End Get
    End Property

    ''' <summary>
    ''' A new, never saved workbook BookN with Sheet1 to Sheet3; it becomes the active one.
    ''' </summary>
    Public Function Add() As Workbook
        m_Made += 1
        Dim wb As New Workbook(m_App, "Book" & m_Made, "")
        For i = 1 To 3
            wb.Worksheets.Add("Sheet" & i)
        Next
        Return Adopt(wb, False)
    End Function

    ''' <summary>
    ''' Opens a workbook saved in the stand-in's text form. Add-in workbooks (.xla, .xlam) stay in the
    ''' background; others become the active one. Backslashes in Filename are taken as folder separators.
    ''' </summary>
    Public Function Open(Filename As String) As Workbook
        Dim file As String = IO.Path.GetFullPath(Filename.Replace("\"c, IO.Path.DirectorySeparatorChar))
        Dim wb As New Workbook(m_App, IO.Path.GetFileName(file), IO.Path.GetDirectoryName(file))
        wb.Load(file)
        Return Adopt(wb, IO.Path.GetExtension(file).ToLower().StartsWith(".xla"))
    End Function

    Private Function Adopt(wb As Workbook, isAddin As Boolean) As Workbook
        wb.m_IsAddin = isAddin
        m_List.Add(wb)
        If Not isAddin Then m_App.m_Active = wb
        Return wb
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_List.ToList().GetEnumerator()
    End Function
End Class

Public Class Workbook
    Public ReadOnly Property Application As Application
    Public ReadOnly Property Name As String
    ''' <summary>
    ''' The folder; "" while the workbook was never saved.
    ''' </summary>
    Public ReadOnly Property Path As String
    Public ReadOnly Property Worksheets As Sheets
    Public Property Saved As Boolean = True
    Friend m_IsAddin As Boolean
    Friend m_ActiveSheet As Worksheet
    Friend ReadOnly m_Macros As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
    Private m_VBProject As Global.Microsoft.Vbe.Interop.VBProject

    Friend Sub New(app As Application, name As String, path As String)
        Application = app
        Me.Name = name
        Me.Path = path
        Worksheets = New Sheets(Me)
    End Sub

    Public ReadOnly Property FullName As String
        Get
            Return If(Path = "", Name, IO.Path.Combine(Path, Name))
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return If(m_ActiveSheet, Worksheets(1))
        End Get
    End Property

    Public ReadOnly Property VBProject As Global.Microsoft.Vbe.Interop.VBProject
        Get
            If m_VBProject Is Nothing Then m_VBProject = New Global.Microsoft.Vbe.Interop.VBProject
            Return m_VBProject
        End Get
    End Property

    Public Sub Save()
        If Path = "" Then Throw New InvalidOperationException(Name & " was never saved; use SaveAs.")
        SaveCopyAs(FullName)
        Saved = True
    End Sub

    Public Sub SaveAs(Filename As String)
        Dim file As String = IO.Path.GetFullPath(Filename.Replace("\"c, IO.Path.DirectorySeparatorChar))
        _Name = IO.Path.GetFileName(file)
        _Path = IO.Path.GetDirectoryName(file)
        Save()
    End Sub

    Public Sub SaveCopyAs(Filename As String)
        Dim w As New List(Of String)
        For Each m In m_Macros
            w.Add(String.Join(vbTab, {"macro", m.Key, m.Value(0), m.Value(1)}))
        Next
        For Each ws As Worksheet In Worksheets
            w.Add("sheet" & vbTab & ws.Name)
            For Each k In ws.m_Cells.Keys.OrderBy(Function(x) x)
                Dim c As Range = ws.Cells(CInt(k \ Area.Stride), CInt(k Mod Area.Stride))
                Dim f As String = c.Formula
                If f <> "" Then w.Add(c.Address(False, False) & vbTab & f.Replace("\", "\\").Replace(vbTab, "\t").Replace(vbCr, "\r").Replace(vbLf, "\n"))
            Next
        Next
        IO.File.WriteAllLines(Filename.Replace("\"c, IO.Path.DirectorySeparatorChar), w)
    End Sub

    Friend Sub Load(file As String)
        Dim ws As Worksheet = Nothing
        For Each ln In IO.File.ReadAllLines(file)
            Dim p As String() = ln.Split(ControlChars.Tab)
            If ln.StartsWith("PK") Then
                Throw New NotSupportedException(file & " is not in the stand-in's text form.")
            ElseIf p(0) = "macro" Then
                m_Macros(p(1)) = {p(2), p(3)}
            ElseIf p(0) = "sheet" Then
                ws = Worksheets.Add(p(1))
            ElseIf p.Length > 1 Then
                If ws Is Nothing Then ws = Worksheets.Add("Sheet1")
                ws.Range(p(0)).Formula = Regex.Unescape(p(1))
            End If
        Next
        If Worksheets.Count = 0 Then Worksheets.Add("Sheet1")
        Saved = True
    End Sub

    ''' <summary>
    ''' SaveChanges True saves first; the workbook then leaves Workbooks.
    ''' </summary>
    Public Sub Close(Optional SaveChanges As Object = Nothing)
        If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
        Application.Workbooks.m_List.Remove(Me)
        If Application.m_Active Is Me Then Application.m_Active = Application.Workbooks.m_List.LastOrDefault(Function(w) Not w.m_IsAddin)
    End Sub
End Class

Public Class Sheets
    Implements IEnumerable
    Private ReadOnly m_Book As Workbook
    Friend ReadOnly m_List As New List(Of Worksheet)

    Friend Sub New(book As Workbook)
        m_Book = book
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return m_List.Count
        End Get
    End Property

    ''' <summary>
    ''' Index is a 1-based position or a sheet name.
    ''' </summary>
    Default Public ReadOnly Property Item(Index As Object) As Worksheet
        Get
            If TypeOf Index Is String Then Return m_List.First(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
            Return m_List(CInt(Index) - 1)
        End Get
    End Property

    Friend Function Add(name As String) As Worksheet
        Dim ws As New Worksheet(m_Book, name)
        m_List.Add(ws)
        Return ws
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_List.ToList().GetEnumerator()
    End Function
End Class

Public Interface _Worksheet
    Property Name As String
    ReadOnly Property Parent As Object
End Interface

Public Class Worksheet
    Implements _Worksheet
    Public Property Name As String Implements _Worksheet.Name
    Public Property Visible As XlSheetVisibility = XlSheetVisibility.xlSheetVisible
    Friend ReadOnly m_Book As Workbook
    ' Cells holding a value, a formula or a colour, by Area.Stride * row + column.
    Friend ReadOnly m_Cells As New Dictionary(Of Long, Cell)
    Friend ReadOnly m_Merges As New List(Of Area)
    Friend m_Sel As Range

    Friend Sub New(book As Workbook, name As String)
        m_Book = book
        Me.Name = name
        m_Sel = Cells(1, 1)
    End Sub

    ''' <summary>
    ''' The workbook.
    ''' </summary>
    Public ReadOnly Property Parent As Object Implements _Worksheet.Parent
        Get
            Return m_Book
        End Get
    End Property

    Public ReadOnly Property Application As Application
        Get
            Return m_Book.Application
        End Get
    End Property

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, {Area.Sheet})
        End Get
    End Property

    Public ReadOnly Property Rows As Range
        Get
            Return New Range(Me, {Area.Sheet}, 1)
        End Get
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return New Range(Me, {Area.Sheet}, 2)
        End Get
    End Property

    ''' <summary>
    ''' The smallest block holding every non-empty or coloured cell; A1 on an empty sheet.
    ''' </summary>
    Public ReadOnly Property UsedRange As Range
        Get
            If m_Cells.Count = 0 Then Return Cells(1, 1)
            Dim rs = m_Cells.Keys.Select(Function(k) CInt(k \ Area.Stride)), cs = m_Cells.Keys.Select(Function(k) CInt(k Mod Area.Stride))
            Return New Range(Me, {New Area(rs.Min(), cs.Min(), rs.Max(), cs.Max())})
        End Get
    End Property

    ''' <summary>
    ''' Range("A1"), ("$A$1:$B$4"), ("A:A"), ("2:2"), ("A1:B2,D4"), ("'Sheet 2'!A1") or the block from Cell1 to
    ''' Cell2 (each an address or a Range).
    ''' </summary>
    Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
        Get
            If Cell2 Is Nothing Then Return If(TryCast(Cell1, Range), Resolve(CStr(Cell1)))
            Dim a As Area = Range(Cell1).m_Areas(0), b As Area = Range(Cell2).m_Areas(0)
            Return New Range(Me, {New Area(Math.Min(a.R1, b.R1), Math.Min(a.C1, b.C1), Math.Max(a.R2, b.R2), Math.Max(a.C2, b.C2))})
        End Get
    End Property

    Private Function Resolve(address As String) As Range
        Dim ws As Worksheet = Me, i As Integer = address.LastIndexOf("!"c)
        If i >= 0 Then
            Dim s As String = address.Substring(0, i).Trim("'"c).Replace("''", "'"), book As Workbook = m_Book
            If s.StartsWith("[") Then
                book = Application.Workbooks(s.Substring(1, s.IndexOf("]"c) - 1))
                s = s.Substring(s.IndexOf("]"c) + 1)
            End If
            ws = book.Worksheets(s)
        End If
        Return New Range(ws, address.Substring(i + 1).Split(","c).Select(AddressOf Area.Parse).ToArray())
    End Function

    Public Sub Activate()
        m_Book.m_ActiveSheet = Me
        If Not m_Book.m_IsAddin Then Application.m_Active = m_Book
    End Sub

    Public Sub Delete()
        m_Book.Worksheets.m_List.Remove(Me)
        If m_Book.m_ActiveSheet Is Me Then m_Book.m_ActiveSheet = Nothing
    End Sub

    Friend Function GetCell(r As Integer, c As Integer, Optional make As Boolean = False) As Cell
        Dim cl As Cell = Nothing
        If Not m_Cells.TryGetValue(r * Area.Stride + c, cl) AndAlso make Then
            cl = New Cell
            m_Cells(r * Area.Stride + c) = cl
        End If
        Return cl
    End Function

    Friend Sub Prune(r As Integer, c As Integer)
        Dim cl As Cell = GetCell(r, c)
        If cl IsNot Nothing AndAlso cl.Value Is Nothing AndAlso cl.Interior Is Nothing AndAlso cl.Font Is Nothing Then m_Cells.Remove(r * Area.Stride + c)
    End Sub

    Friend Function Filled(r As Integer, c As Integer) As Boolean
        Return GetCell(r, c)?.Value IsNot Nothing
    End Function

    ''' <summary>
    ''' Stores v as typed into the cell: "=..." is a formula, numeric text a number, "" clears.
    ''' </summary>
    Friend Sub Enter(r As Integer, c As Integer, v As Object)
        Dim cl As Cell = GetCell(r, c, True), s As String = TryCast(v, String), d As Double, b As Boolean
        cl.Formula = Nothing
        If s Is Nothing Then
            cl.Value = If(v IsNot Nothing AndAlso Type.GetTypeCode(v.GetType()) >= TypeCode.SByte AndAlso Type.GetTypeCode(v.GetType()) <= TypeCode.Decimal, CDbl(v), v)
        ElseIf s.Length > 1 AndAlso s(0) = "="c Then
            cl.Formula = s
            cl.Value = s
        ElseIf Double.TryParse(s, d) Then
            cl.Value = d
        ElseIf Boolean.TryParse(s, b) Then
            cl.Value = b
        Else
            cl.Value = If(s = "", Nothing, s)
        End If
        Prune(r, c)
        m_Book.Saved = False
    End Sub
End Class

Friend Class Cell
    Friend Value, Interior, Font As Object
    Friend Formula As String
End Class

Friend Structure Area
    Friend Const MaxRows As Integer = 1048576, MaxCols As Integer = 16384, Stride As Long = 20000
    Friend Shared ReadOnly Sheet As New Area(1, 1, MaxRows, MaxCols)
    Private Shared ReadOnly RefRx As New Regex("^\s*\$?([A-Z]{0,3})\$?(\d*)\s*$", RegexOptions.IgnoreCase)
    Friend R1, C1, R2, C2 As Integer

    Friend Sub New(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
        Me.R1 = r1 : Me.C1 = c1 : Me.R2 = r2 : Me.C2 = c2
    End Sub

    Friend ReadOnly Property Size As Long
        Get
            Return CLng(R2 - R1 + 1) * (C2 - C1 + 1)
        End Get
    End Property

    Friend Function Contains(r As Integer, c As Integer) As Boolean
        Return r >= R1 AndAlso r <= R2 AndAlso c >= C1 AndAlso c <= C2
    End Function

    Friend Function Overlap(b As Area) As Long
        Return CLng(Math.Max(0, Math.Min(R2, b.R2) - Math.Max(R1, b.R1) + 1)) * Math.Max(0, Math.Min(C2, b.C2) - Math.Max(C1, b.C1) + 1)
    End Function

    Friend Function Moved(dr As Integer, dc As Integer) As Area
        Return New Area(R1 + dr, C1 + dc, R2 + dr, C2 + dc)
    End Function

    ''' <summary>
    ''' "A1", "$A$1:$B$4", "A:B" (whole columns) or "1:2" (whole rows).
    ''' </summary>
    Friend Shared Function Parse(text As String) As Area
        Dim p As String() = text.Split(":"c), r(1), c(1) As Integer
        For k = 0 To 1
            Dim m As Match = RefRx.Match(p(Math.Min(k, p.Length - 1)))
            If p.Length > 2 OrElse Not m.Success Then Throw New ArgumentException("Not a reference: " & text)
            r(k) = If(m.Groups(2).Value = "", 0, CInt(m.Groups(2).Value))
            c(k) = ColNum(m.Groups(1).Value)
        Next
        If p.Length = 2 AndAlso r(0) = 0 AndAlso r(1) = 0 Then r = {1, MaxRows}
        If p.Length = 2 AndAlso c(0) = 0 AndAlso c(1) = 0 Then c = {1, MaxCols}
        If r.Min() < 1 OrElse c.Min() < 1 OrElse r.Max() > MaxRows OrElse c.Max() > MaxCols Then Throw New ArgumentException("Not a reference: " & text)
        Return New Area(r.Min(), c.Min(), r.Max(), c.Max())
    End Function

    Friend Function Text(rowAbs As Boolean, colAbs As Boolean) As String
        Dim rd As String = If(rowAbs, "$", ""), cd As String = If(colAbs, "$", "")
        If C1 = 1 AndAlso C2 = MaxCols Then Return rd & R1 & ":" & rd & R2
        If R1 = 1 AndAlso R2 = MaxRows Then Return cd & ColName(C1) & ":" & cd & ColName(C2)
        Dim s As String = cd & ColName(C1) & rd & R1
        Return If(Size = 1, s, s & ":" & cd & ColName(C2) & rd & R2)
    End Function

    Friend Shared Function ColNum(letters As String) As Integer
        Dim n As Integer = 0
        For Each ch In letters.ToUpper()
            n = n * 26 + AscW(ch) - 64
        Next
        Return n
    End Function

    Friend Shared Function ColName(n As Integer) As String
        Dim s As String = ""
        Do While n > 0
            s = ChrW(65 + (n - 1) Mod 26) & s
            n = (n - 1) \ 26
        Loop
        Return s
    End Function

    ''' <summary>
    ''' Moves the relative references of formula f by dr rows and dc columns, as Excel does when one formula
    ''' fills a block: "=MAX($A$1:A1)" one row down is "=MAX($A$1:A2)". Quoted text is left alone.
    ''' </summary>
    Friend Shared Function ShiftRefs(f As String, dr As Integer, dc As Integer) As String
        If Not f.StartsWith("=") OrElse dr = 0 AndAlso dc = 0 Then Return f
        Dim parts As String() = f.Split(""""c)
        For i = 0 To parts.Length - 1 Step 2
            parts(i) = Regex.Replace(parts(i), "(?<![\w.$])(\$?)([A-Za-z]{1,3})(\$?)(\d+)(?![\w(!])",
                Function(m) m.Groups(1).Value & If(m.Groups(1).Value = "", ColName(ColNum(m.Groups(2).Value) + dc), m.Groups(2).Value) &
                    m.Groups(3).Value & If(m.Groups(3).Value = "", CStr(CInt(m.Groups(4).Value) + dr), m.Groups(4).Value))
        Next
        Return String.Join("""", parts)
    End Function
End Structure

''' <summary>
''' One or more rectangular areas of a sheet. Rows and Columns give the same cells counted and walked by row or
''' by column; Cells(row, column) counts from the top-left cell of the first area.
''' </summary>
Public Class Range
    Implements IEnumerable
    Friend ReadOnly m_Ws As Worksheet
    Friend ReadOnly m_Areas As Area()
    ' 0 cells, 1 rows, 2 columns: what Count, one-index Item and For Each walk.
    Private ReadOnly m_Mode As Integer

    Friend Sub New(ws As Worksheet, areas As Area(), Optional mode As Integer = 0)
        If areas.Any(Function(x) x.R1 < 1 OrElse x.C1 < 1 OrElse x.R2 > Area.MaxRows OrElse x.C2 > Area.MaxCols) Then Throw New ArgumentException("The reference is outside the sheet.")
        m_Ws = ws
        m_Areas = areas
        m_Mode = mode
    End Sub

    Private ReadOnly Property A As Area
        Get
            Return m_Areas(0)
        End Get
    End Property

    Private Function Cell(r As Integer, c As Integer) As Range
        Return New Range(m_Ws, {New Area(r, c, r, c)})
    End Function

    Friend Function Holds(key As Long) As Boolean
        Return m_Areas.Any(Function(x) x.Contains(CInt(key \ Area.Stride), CInt(key Mod Area.Stride)))
    End Function

    Public ReadOnly Property Worksheet As Worksheet
        Get
            Return m_Ws
        End Get
    End Property

    Public ReadOnly Property Parent As Object
        Get
            Return m_Ws
        End Get
    End Property

    Public ReadOnly Property Application As Application
        Get
            Return m_Ws.Application
        End Get
    End Property

    Public ReadOnly Property Row As Integer
        Get
            Return A.R1
        End Get
    End Property

    Public ReadOnly Property Column As Integer
        Get
            Return A.C1
        End Get
    End Property

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(m_Ws, m_Areas)
        End Get
    End Property

    Public ReadOnly Property Rows As Range
        Get
            Return New Range(m_Ws, m_Areas, 1)
        End Get
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return New Range(m_Ws, m_Areas, 2)
        End Get
    End Property

    Public ReadOnly Property EntireRow As Range
        Get
            Return New Range(m_Ws, m_Areas.Select(Function(x) New Area(x.R1, 1, x.R2, Area.MaxCols)).ToArray(), 1)
        End Get
    End Property

    Public ReadOnly Property EntireColumn As Range
        Get
            Return New Range(m_Ws, m_Areas.Select(Function(x) New Area(1, x.C1, Area.MaxRows, x.C2)).ToArray(), 2)
        End Get
    End Property

    Public ReadOnly Property Areas As Areas
        Get
            Return New Areas(Me)
        End Get
    End Property

    ''' <summary>
    ''' Cells of all areas; or rows, or columns, of the first area.
    ''' </summary>
    Public ReadOnly Property Count As Long
        Get
            If m_Mode = 1 Then Return A.R2 - A.R1 + 1
            If m_Mode = 2 Then Return A.C2 - A.C1 + 1
            Return m_Areas.Sum(Function(x) x.Size)
        End Get
    End Property

    Default Public ReadOnly Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
        Get
            Dim i As Integer = CInt(RowIndex) - 1
            If ColumnIndex IsNot Nothing Then Return Cell(A.R1 + i, A.C1 + CInt(ColumnIndex) - 1)
            If m_Mode = 1 Then Return New Range(m_Ws, {New Area(A.R1 + i, A.C1, A.R1 + i, A.C2)})
            If m_Mode = 2 Then Return New Range(m_Ws, {New Area(A.R1, A.C1 + i, A.R2, A.C1 + i)})
            Dim w As Integer = A.C2 - A.C1 + 1
            Return Cell(A.R1 + i \ w, A.C1 + i Mod w)
        End Get
    End Property

    ''' <summary>
    ''' "$A$1", "$A$1:$B$4", "$A:$A", "$2:$2", areas joined by ","; External adds "[Book]Sheet!". Only A1 style.
    ''' </summary>
    Public ReadOnly Property Address(Optional RowAbsolute As Boolean = True, Optional ColumnAbsolute As Boolean = True, Optional ReferenceStyle As XlReferenceStyle = XlReferenceStyle.xlA1, Optional External As Boolean = False) As String
        Get
            Dim pre As String = ""
            If External Then
                pre = "[" & m_Ws.m_Book.Name & "]" & m_Ws.Name
                pre = If(Regex.IsMatch(pre, "^\[[\w.]+\]\w+$"), pre, "'" & pre.Replace("'", "''") & "'") & "!"
            End If
            Return String.Join(",", m_Areas.Select(Function(x) pre & x.Text(RowAbsolute, ColumnAbsolute)))
        End Get
    End Property

    ''' <summary>
    ''' One cell: its value (a formula cell's is its formula text). More: a 1-based array of the first area.
    ''' Setting takes a value for every cell or a 2-D array laid from the top-left cell.
    ''' </summary>
    Public Property Value As Object
        Get
            Return Read(Function(c) c?.Value)
        End Get
        Set(v As Object)
            Write(v)
        End Set
    End Property

    ''' <summary>
    ''' The same as Value here (no dates or currency are kept apart).
    ''' </summary>
    Public Property Value2 As Object
        Get
            Return Value
        End Get
        Set(v As Object)
            Write(v)
        End Set
    End Property

    ''' <summary>
    ''' As Value, but reading gives text: the formula, or the constant as typed ("" when empty). Setting one
    ''' formula on many cells moves its relative references for each cell.
    ''' </summary>
    Public Property Formula As Object
        Get
            Return Read(AddressOf FormulaText)
        End Get
        Set(v As Object)
            Write(v)
        End Set
    End Property

    Private Shared Function FormulaText(c As Cell) As Object
        If c Is Nothing OrElse c.Value Is Nothing Then Return ""
        If TypeOf c.Value Is Boolean Then Return If(CBool(c.Value), "TRUE", "FALSE")
        Return CStr(c.Value)
    End Function

    Private Function Read(f As Func(Of Cell, Object)) As Object
        If A.Size = 1 Then Return f(m_Ws.GetCell(A.R1, A.C1))
        Dim d As Array = Array.CreateInstance(GetType(Object), {A.R2 - A.R1 + 1, A.C2 - A.C1 + 1}, {1, 1})
        For r = A.R1 To A.R2
            For c = A.C1 To A.C2
                d.SetValue(f(m_Ws.GetCell(r, c)), r - A.R1 + 1, c - A.C1 + 1)
            Next
        Next
        Return d
    End Function

    Private Sub Write(v As Object)
        Dim arr As Array = TryCast(v, Array)
        For Each x In m_Areas
            For r = x.R1 To x.R2
                For c = x.C1 To x.C2
                    If arr Is Nothing Then
                        m_Ws.Enter(r, c, If(TypeOf v Is String, Area.ShiftRefs(CStr(v), r - x.R1, c - x.C1), v))
                    ElseIf arr.GetLowerBound(0) + r - x.R1 <= arr.GetUpperBound(0) AndAlso arr.GetLowerBound(1) + c - x.C1 <= arr.GetUpperBound(1) Then
                        m_Ws.Enter(r, c, arr.GetValue(arr.GetLowerBound(0) + r - x.R1, arr.GetLowerBound(1) + c - x.C1))
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' True when every cell holds a formula, False when none does, Nothing when some do.
    ''' </summary>
    Public ReadOnly Property HasFormula As Object
        Get
            Dim n As Long = m_Ws.m_Cells.Where(Function(kv) kv.Value.Formula IsNot Nothing AndAlso Holds(kv.Key)).Count()
            Return If(n = 0, CObj(False), If(n = Cells.Count, CObj(True), Nothing))
        End Get
    End Property

    ''' <summary>
    ''' True when every cell is part of a merged block, False when none is, Nothing when some are.
    ''' </summary>
    Public ReadOnly Property MergeCells As Object
        Get
            Dim n As Long = m_Ws.m_Merges.Sum(Function(m) m_Areas.Sum(Function(x) m.Overlap(x)))
            Return If(n = 0, CObj(False), If(n = Cells.Count, CObj(True), Nothing))
        End Get
    End Property

    ''' <summary>
    ''' The merged block holding the first cell, or that cell alone.
    ''' </summary>
    Public ReadOnly Property MergeArea As Range
        Get
            For Each m In m_Ws.m_Merges
                If m.Contains(A.R1, A.C1) Then Return New Range(m_Ws, {m})
            Next
            Return Cell(A.R1, A.C1)
        End Get
    End Property

    ''' <summary>
    ''' Merges the first area into one block, keeping only its top-left value.
    ''' </summary>
    Public Sub Merge()
        UnMerge()
        m_Ws.m_Merges.Add(A)
        For r = A.R1 To A.R2
            For c = A.C1 To A.C2
                If r > A.R1 OrElse c > A.C1 Then m_Ws.Enter(r, c, Nothing)
            Next
        Next
    End Sub

    Public Sub UnMerge()
        m_Ws.m_Merges.RemoveAll(Function(m) m_Areas.Any(Function(x) m.Overlap(x) > 0))
    End Sub

    ''' <summary>
    ''' Removes values, formulas, colours and merges.
    ''' </summary>
    Public Sub Clear()
        UnMerge()
        For Each k In m_Ws.m_Cells.Keys.Where(AddressOf Holds).ToList()
            m_Ws.m_Cells.Remove(k)
        Next
    End Sub

    Public Sub Copy()
        Application.m_Clip = Me
    End Sub

    ''' <summary>
    ''' Pastes the formats (colours and merges) of the copied range here; other paste types are not kept.
    ''' </summary>
    Public Sub PasteSpecial(Optional Paste As XlPasteType = XlPasteType.xlPasteAll, Optional Operation As XlPasteSpecialOperation = XlPasteSpecialOperation.xlPasteSpecialOperationNone)
        Dim src As Range = Application.m_Clip
        If src Is Nothing OrElse Paste <> XlPasteType.xlPasteFormats Then Throw New NotSupportedException("PasteSpecial pastes only formats, after Copy.")
        Dim s As Area = src.m_Areas(0), dr As Integer = A.R1 - s.R1, dc As Integer = A.C1 - s.C1
        Dim dest As New Range(m_Ws, {s.Moved(dr, dc)})
        dest.UnMerge()
        For r = s.R1 To s.R2
            For c = s.C1 To s.C2
                Dim f As Cell = src.m_Ws.GetCell(r, c), t As Cell = m_Ws.GetCell(r + dr, c + dc, True)
                t.Interior = f?.Interior
                t.Font = f?.Font
                m_Ws.Prune(r + dr, c + dc)
            Next
        Next
        m_Ws.m_Merges.AddRange(src.m_Ws.m_Merges.Where(Function(m) s.Overlap(m) = m.Size).Select(Function(m) m.Moved(dr, dc)).ToList())
    End Sub

    ''' <summary>
    ''' No row or column is ever hidden here, so the visible cells are the range itself.
    ''' </summary>
    Public Function SpecialCells(Type As XlCellType) As Range
        Return Me
    End Function

    Public ReadOnly Property Offset(Optional RowOffset As Integer = 0, Optional ColumnOffset As Integer = 0) As Range
        Get
            Return New Range(m_Ws, m_Areas.Select(Function(x) x.Moved(RowOffset, ColumnOffset)).ToArray())
        End Get
    End Property

    Public ReadOnly Property Resize(Optional RowSize As Object = Nothing, Optional ColumnSize As Object = Nothing) As Range
        Get
            Dim rows As Integer = If(RowSize Is Nothing, A.R2 - A.R1 + 1, CInt(RowSize)), cols As Integer = If(ColumnSize Is Nothing, A.C2 - A.C1 + 1, CInt(ColumnSize))
            Return New Range(m_Ws, {New Area(A.R1, A.C1, A.R1 + rows - 1, A.C1 + cols - 1)})
        End Get
    End Property

    ''' <summary>
    ''' As Ctrl+arrow from the first cell: to the end of a run of filled cells, else to the next filled cell,
    ''' else to the sheet's edge.
    ''' </summary>
    Public ReadOnly Property [End](Direction As XlDirection) As Range
        Get
            Dim dr As Integer = If(Direction = XlDirection.xlDown, 1, If(Direction = XlDirection.xlUp, -1, 0))
            Dim dc As Integer = If(Direction = XlDirection.xlToRight, 1, If(Direction = XlDirection.xlToLeft, -1, 0))
            Dim r As Integer = A.R1, c As Integer = A.C1
            If m_Ws.Filled(r, c) AndAlso m_Ws.Filled(r + dr, c + dc) Then
                Do While m_Ws.Filled(r + dr, c + dc)
                    r += dr : c += dc
                Loop
                Return Cell(r, c)
            End If
            ' Distances ahead of this cell to the filled cells on its row or column.
            Dim ahead = m_Ws.m_Cells.Where(Function(kv) kv.Value.Value IsNot Nothing).
                Select(Function(kv) New Integer() {CInt(kv.Key \ Area.Stride) - r, CInt(kv.Key Mod Area.Stride) - c}).
                Where(Function(p) p(0) * dc = 0 AndAlso p(1) * dr = 0 AndAlso p(0) * dr + p(1) * dc > 0).
                Select(Function(p) p(0) * dr + p(1) * dc)
            Dim n As Integer = If(ahead.Any(), ahead.Min(), If(dr + dc < 0, If(dr <> 0, r, c) - 1, If(dr <> 0, Area.MaxRows - r, Area.MaxCols - c)))
            Return Cell(r + n * dr, c + n * dc)
        End Get
    End Property

    ''' <summary>
    ''' Activates the range's sheet and makes the range its selection.
    ''' </summary>
    Public Sub [Select]()
        m_Ws.Activate()
        m_Ws.m_Sel = Cells
    End Sub

    Public ReadOnly Property Interior As Interior
        Get
            Return New Interior(Me)
        End Get
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return New Font(Me)
        End Get
    End Property

    Friend Sub Paint(color As Object, font As Boolean)
        For Each x In m_Areas
            For r = x.R1 To x.R2
                For c = x.C1 To x.C2
                    Dim cl As Cell = m_Ws.GetCell(r, c, True)
                    If font Then cl.Font = CDbl(color) Else cl.Interior = CDbl(color)
                Next
            Next
        Next
    End Sub

    Public Iterator Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        For Each x In m_Areas
            If m_Mode = 1 Then
                For r = x.R1 To x.R2
                    Yield New Range(m_Ws, {New Area(r, x.C1, r, x.C2)})
                Next
            ElseIf m_Mode = 2 Then
                For c = x.C1 To x.C2
                    Yield New Range(m_Ws, {New Area(x.R1, c, x.R2, c)})
                Next
            Else
                For r = x.R1 To x.R2
                    For c = x.C1 To x.C2
                        Yield Cell(r, c)
                    Next
                Next
            End If
        Next
    End Function
End Class

Public Class Areas
    Private ReadOnly m_Range As Range

    Friend Sub New(r As Range)
        m_Range = r
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return m_Range.m_Areas.Length
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As Range
        Get
            Return New Range(m_Range.m_Ws, {m_Range.m_Areas(Index - 1)})
        End Get
    End Property
End Class

''' <summary>
''' The fill colour of the range's cells (white, 16777215, when unset).
''' </summary>
Public Class Interior
    Private ReadOnly m_Range As Range

    Friend Sub New(r As Range)
        m_Range = r
    End Sub

    Public Property Color As Object
        Get
            Return If(m_Range.m_Ws.GetCell(m_Range.Row, m_Range.Column)?.Interior, CObj(16777215.0))
        End Get
        Set(value As Object)
            m_Range.Paint(value, False)
        End Set
    End Property
End Class

''' <summary>
''' The text colour of the range's cells (black, 0, when unset).
''' </summary>
Public Class Font
    Private ReadOnly m_Range As Range

    Friend Sub New(r As Range)
        m_Range = r
    End Sub

    Public Property Color As Object
        Get
            Return If(m_Range.m_Ws.GetCell(m_Range.Row, m_Range.Column)?.Font, CObj(0.0))
        End Get
        Set(value As Object)
            m_Range.Paint(value, True)
        End Set
    End Property
End Class

End Namespace
