Imports System.Reflection

''' <summary>
''' Opens a dialog through Connect_2007's handler as the ribbon calls it, fills its inputs by
''' control name, clicks 确定 and returns the messages it showed.
''' </summary>
Public Module DialogRun
    ''' <summary>
    ''' A new sheet: A1:A10 hold 1..10, B1:K10 hold numbers, A12 holds "x" above a blank A13;
    ''' A2 is selected.
    ''' </summary>
    Public Function DataSheet() As Excel.Worksheet
        ' Cell (r, c) gets r times c, so column A holds 1 to 10, row 1 holds 1 to 11, and D3 holds
        ' 3 × 4 = 12.
        Dim ws As Excel.Worksheet = NewSheet()
        For r As Integer = 1 To 10
            ' Stopping at column 11 (K) keeps column L blank, which is why L1 and L2 serve as
            ' targets and the refusal test can expect L1 to stay empty.
            For c As Integer = 1 To 11
                ws.Cells(r, c).Value = r * c
            Next
        Next
        ' A12 holds text above the empty A13, the pair the fill-down case uses.
        ws.Range("A12").Value = "x"
        ' Dialogs take the selection as their default source, so A2 is selected before any opens.
        ws.Range("A2").Select()
        Return ws
    End Function

    ''' <summary>
    ''' Handler names arrive as strings, so the shared method is found by reflection and invoked
    ''' with no instance and the code as its only argument; comparing open forms before and after
    ''' isolates the dialog it opened, and Single() fails the test when it opens none or more than
    ''' one.
    ''' </summary>
    Public Function OpenDialog(ByVal handler As String, ByVal code As Integer) As Form
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        ' The type is looked up by full name in the add-in's own assembly, reached through
        ' ThisAddIn.
        GetType(ThisAddIn).Assembly.GetType("FormulaGuide.Connect_2007").GetMethod(handler).Invoke(Nothing, {code})
        ' Except compares the form references, so a form already open before the call is never
        ' mistaken for the new one.
        Return Application.OpenForms.Cast(Of Form).Except(before).Single()
    End Function

    ''' <summary>
    ''' fills holds name=value pairs joined by ';'. Each pair is split at its first '=' only, so
    ''' "TextBox_Formula1=&gt;5" gives the value "&gt;5" and "TextBox1=" gives an empty value; a
    ''' value cannot itself hold ';'. Pairs are applied in the order given, before the confirm
    ''' button is clicked.
    ''' </summary>
    Public Function Run(ByVal handler As String, ByVal code As Integer, ByVal fills As String) As List(Of String)
        Dim f As Form = OpenDialog(handler, code)
        Try
            For Each pair As String In fills.Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim kv As String() = pair.Split({"="c}, 2)
                ' Find searches nested containers too; Single() fails the test on a misspelled or
                ' duplicated control name rather than filling the wrong box.
                Fill(f.Controls.Find(kv(0), True).Single(), kv(1))
            Next
            ' Message boxes raised by the click are answered and collected, and their texts
            ' returned for the caller to check.
            Using answer As New MsgBoxAnswer()
                ' The confirm button is matched by its caption, not its name, across the whole
                ' control tree, and must be unique.
                AllControls(f).OfType(Of Button)().Single(Function(b) b.Text = "确定").PerformClick()
                ' Texts is read before the Using disposes the collector; the Finally then closes
                ' the dialog after the return value is fixed.
                Return answer.Texts
            End Using
        Finally
            ' The dialog is closed whether the fills, the click or the message capture succeed or
            ' throw, so a failing case leaves no stray form for the next test's before-and-after
            ' comparison.
            f.Close()
        End Try
    End Function

    ''' <summary>
    ''' Flattens the tree depth-first: each control, then all of its descendants, then its next
    ''' sibling.
    ''' </summary>
    Private Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        ' The sequence is built lazily, so the tree is walked again each time the result is
        ' enumerated.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' Sets a control's value the way its kind takes input; values convert with CDec, CBool and
    ''' CInt, so digits and "True"/"False" are what the rows supply there, and any other kind, such
    ''' as a plain TextBox, gets its Text.
    ''' </summary>
    Private Sub Fill(ByVal c As Control, ByVal v As String)
        If TypeOf c Is Textbox_rng Then
            ' Textbox_rng is tested first so its inner TextBox receives the typed address and the
            ' control parses it itself, resolving 'Sheet2'!L1 or A1:A10 as it would for a user;
            ' its own Text is never set.
            c.Controls.OfType(Of TextBox)().Single().Text = v
        ElseIf TypeOf c Is NumericUpDown Then
            ' Value takes a Decimal, so the text is converted first; the rows give plain integers
            ' such as 200.
            DirectCast(c, NumericUpDown).Value = CDec(v)
        ElseIf TypeOf c Is ComboBox Then
            ' The item is selected by equality with the string, so the value must match a list
            ' entry exactly as it is stored.
            DirectCast(c, ComboBox).SelectedItem = v
        ElseIf TypeOf c Is CheckBox Then
            DirectCast(c, CheckBox).Checked = CBool(v)
        ElseIf TypeOf c Is RadioButton Then
            DirectCast(c, RadioButton).Checked = CBool(v)
        ElseIf TypeOf c Is TabControl Then
            ' The index picks a page; 1 is the second tab, as the TextCommon case uses.
            DirectCast(c, TabControl).SelectedIndex = CInt(v)
        Else
            c.Text = v
        End If
    End Sub
End Module

''' <summary>
''' Every theory here starts from a fresh DataSheet, so cases never see each other's formulas.
''' </summary>
Public Class RibbonDialogTests
    ''' <summary>
    ''' Each code Connect_2007 handles: the formula written into the target. The tab codes fill only
    ''' the page they open on.
    ''' </summary>
    <Theory>
    <InlineData("btn_lg", 102, "Textbox_rng1=A2;Textbox_rng3=E1", "E1", "=ISNUMBER(A2)")>
    <InlineData("btn_lg", 103, "Textbox_rng1=A2;TextBox_Formula1=abc;Textbox_rng3=E1", "E1", "=ISNUMBER(FIND(""abc"",A2))")>
    <InlineData("btn_lg", 105, "Textbox_rng1=A2;Textbox_rng3=E1", "E1", "=IF(ISODD(A2),""奇数"",""偶数"")")>
    <InlineData("btn_lg", 1022, "Textbox_rng1=A2;Textbox_rng2=B2;Textbox_rng3=E1", "E1", "=EXACT(A2,B2)")>
    <InlineData("btn_lg", 106, "Textbox_rng1=A2;TextBox_Num1=50;TextBox_Num2=65;TextBox_Num3=75;TextBox_Num4=85;Textbox_rng3=E1", "E1", "=LOOKUP(A2,{0,50,65,75,85},{""不及格"",""及格"",""中"",""良"",""优""})")>
    <InlineData("btn_lg", 0, "Textbox_rng1=A2;ComboBox1=<;TextBox_Formula1=5;TextBox_Formula2=小;TextBox_Formula3=大;Textbox_rng3=E1", "E1", "=IF(A2<5,""小"",""大"")")>
    <InlineData("btn_lg", 1, "Textbox_rng1=A2;Textbox_rng2=B2;Textbox_rng3=E1", "E1", "=IF(A2=B2,""相同"",""不同"")")>
    <InlineData("btn_lg", 2, "Textbox_rng1=A2;TextBox_Formula1=空;TextBox_Formula2=非空;Textbox_rng3=E1", "E1", "=IF(ISBLANK(A2),""空"",""非空"")")>
    <InlineData("btn_lg", 201, "Textbox_rng1=A2;TextBox_Formula1=出错;Textbox_rng3=E1", "E1", "=IFERROR(A2, ""出错"")")>
    <InlineData("btn_lg", 204, "Textbox_rng1=A2;Textbox_rng3=E1", "E1", "=FileExists(A2)")>
    <InlineData("btn_text", 100, "Textbox_rng1=A2;TextBox_Num1=2;Textbox_rng3=E1", "E1", "=LEFT(A2,2)")>
    <InlineData("btn_text", 102, "Textbox_rng1=A2;TextBox_Num2=2;Textbox_rng3=E1", "E1", "=RIGHT(A2,2)")>
    <InlineData("btn_text", 101, "Textbox_rng1=A2;TextBox_Num3=2;TextBox_Num4=3;Textbox_rng3=E1", "E1", "=MID(A2,2,3)")>
    <InlineData("btn_text", 103, "Textbox_rng1=A2;Textbox_rng3=E1", "E1", "=UPPER(A2)")>
    <InlineData("btn_text", 104, "Textbox_rng1=A2;Textbox_rng3=E1", "E1", "=LOWER(A2)")>
    <InlineData("btn_text", 105, "Textbox_rng1=A2;Textbox_rng3=E1", "E1", "=PROPER(A2)")>
    <InlineData("btn_text", 106, "Textbox_rng1=A2;TextBox_Formula1=a;TextBox_Formula2=b;Textbox_rng3=E1", "E1", "=SUBSTITUTE(A2,""a"",""b"")")>
    <InlineData("btn_text", 107, "Textbox_rng1=A2;TextBox_Num1=2;TextBox_Num2=1;TextBox_Formula3=x;Textbox_rng3=E1", "E1", "=REPLACE(A2,2,1,""x"")")>
    <InlineData("btn_text", 0, "Textbox_rng1=A2;Textbox_rng3=E1", "E1", "=TRIM(A2)")>
    <InlineData("btn_text", 1, "Textbox_rng1=A1:C1;TextBox1=-;Textbox_rng3=E1", "E1", "=A1&""-""&B1&""-""&C1")>
    <InlineData("btn_text", 2, "Textbox_rng1=A2;Textbox_rng2=B2;Textbox_rng3=E1", "E1", "=EXACT(A2,B2)")>
    <InlineData("btn_text", 201, "Textbox_rng1=A2;TextBox_Formula1=,;TextBox_Num1=2;Textbox_rng3=E1", "E1", "=TRIM(MID(SUBSTITUTE(A2,"","",REPT("" "",100)),101,100))")>
    <InlineData("btn_text", 202, "Textbox_rng1=A2;Textbox_rng2=B2;Textbox_rng3=E1", "E1", "=TextMatchRate(A2,B2)")>
    <InlineData("btn_text", 203, "Textbox_rng1=A2;Textbox_rng2=B1:B10;Textbox_rng3=E1", "E1", "=TextMatch(A2,$B$1:$B$10)")>
    <InlineData("btn_text", 204, "Textbox_rng1=A2;Textbox_rng2=B2;TabControl1=1;Textbox_rng3=E1", "E1", "=TextCommon(A2,B2)")>
    <InlineData("btn_text", 205, "Textbox_rng1=A2;Textbox_rng3=E1", "E1", "=PinYin(A2)")>
    <InlineData("btn_text", 206, "Textbox_rng1=A2;Textbox_rng3=E1", "E1", "=ZhCode(A2)")>
    <InlineData("btn_text", 207, "Textbox_rng1=A2;Textbox_rng3=E1", "E1", "=EvaluateRange(A2)")>
    <InlineData("btn_text", 208, "Textbox_rng1=A2;Textbox_rng3=E1", "E1", "=EvaluateExp(A2)")>
    <InlineData("btn_text", 209, "Textbox_rng1=A2;TextBox2=[;TextBox_Num2=1;rd6=True;TextBox6=];TextBox_Num6=1;Textbox_rng2=E1", "E1", "=CutMid(A2,1,""["",1,""]"")")>
    <InlineData("btn_text", 209, "Textbox_rng1=A2;TextBox2=a""b;TextBox_Num2=1;rd6=True;TextBox6=];TextBox_Num6=1;Textbox_rng2=E1", "E1", "=CutMid(A2,1,""a""""b"",1,""]"")")>
    <InlineData("btn_text", 210, "Textbox_rng1=A12:A13", "A13", "=A12")>
    <InlineData("btn_text", 211, "Textbox_rng1=A2;TextBox1=\d+;Textbox_rng3=E1", "E1", "=RegexString(A2,""\d+"")")>
    <InlineData("btn_text", 212, "Textbox_rng1=A2;RadioButton2=True;Textbox_rng3=E1", "E1", "=COLUMN(INDIRECT(A2&""1""))")>
    <InlineData("btn_text", 213, "Textbox_rng1=L2:L5", "L5", "=max($L$1:L4)+1")>
    <InlineData("btn_text", 214, "Textbox_rng1=A2;cmbCode=PDF417;NumWidth=200;NumHeight=80;Textbox_rng3=E1", "E1", "=QRCodeZXing(A2,E1,1,200,80)")>
    <InlineData("btn_find", 100, "Textbox_rng1=A1:A10;Textbox_rng3=L1", "L1", "=IF(COUNTIF($A$1:$A$10,A1)>1,""重复"","""")")>
    <InlineData("btn_find", 101, "Textbox_rng1=A2;Textbox_rng2=A1:D10;TextBox1=2;TextBox2=1;Textbox_rng3=L1", "L1", "=MLookup(A2,$A$1:$D$10,2,1)")>
    <InlineData("btn_find", 0, "Textbox_rng1=A2;Textbox_rng2=C1:D10;TextBox_Num1=2;CheckBox1=False;Textbox_rng3=L1", "L1", "=VLOOKUP(A2,$C$1:$D$10,2,TRUE)")>
    <InlineData("btn_find", 1, "Textbox_rng1=A2;Textbox_rng2=C1:H2;TextBox_Num1=2;Textbox_rng3=L1", "L1", "=HLOOKUP(A2,$C$1:$H$2,2,FALSE)")>
    <InlineData("btn_find", 2, "Textbox_rng1=A2;Textbox_rng2=C1:C10;Textbox_rng4=B1:B10;Textbox_rng3=L1", "L1", "=INDEX($B$1:$B$10,MATCH(A2,$C$1:$C$10,0))")>
    <InlineData("btn_math", 100, "Textbox_rng1=A1:A10;TextBox_Formula1=>5;Textbox_rng2=B1:B10;Textbox_rng3=L1", "L1", "=SUMIF($A$1:$A$10,"">5"",$B$1:$B$10)")>
    <InlineData("btn_math", 101, "Textbox_rng1=A1:A10;TextBox_Formula1=60;Textbox_rng2=B1:B10;Textbox_rng3=L1", "L1", "=AVERAGEIF($A$1:$A$10,60,$B$1:$B$10)")>
    <InlineData("btn_math", 102, "Textbox_rng1=A1:A10;TextBox_Formula1=>5;Textbox_rng3=L1", "L1", "=COUNTIF($A$1:$A$10,"">5"")")>
    <InlineData("btn_math", 103, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=IF(A2<0,""负"","""")&TEXT(INT(ABS(A2)),""[DBNum2]"")&""元""&IF(MOD(ROUND(ABS(A2)*100,0),100)=0,""整"",TEXT(INT(MOD(ROUND(ABS(A2)*100,0),100)/10),""[DBNum2]"")&""角""&TEXT(MOD(ROUND(ABS(A2)*100,0),10),""[DBNum2]"")&""分"")")>
    <InlineData("btn_math", 104, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=TEXT(A2,""[DBNum2]"")")>
    <InlineData("btn_math", 0, "Textbox_rng1=A1:A10;Textbox_rng3=L1", "L1", "=SUM($A$1:$A$10)")>
    <InlineData("btn_math", 1, "Textbox_rng1=A1:A10;Textbox_rng3=L1", "L1", "=AVERAGE($A$1:$A$10)")>
    <InlineData("btn_math", 2, "Textbox_rng1=A1:A10;Textbox_rng3=L1", "L1", "=COUNT($A$1:$A$10)")>
    <InlineData("btn_math", 3, "Textbox_rng1=A1:A10;TextBox_Num1=2;Textbox_rng3=L1", "L1", "=LARGE($A$1:$A$10,2)")>
    <InlineData("btn_math", 4, "Textbox_rng1=A1:A10;TextBox_Num1=2;Textbox_rng3=L1", "L1", "=SMALL($A$1:$A$10,2)")>
    <InlineData("btn_math", 5, "Textbox_rng1=A1:A10;Textbox_rng3=L1", "L1", "=RANK(A1,$A$1:$A$10)")>
    <InlineData("btn_math", 6, "Textbox_rng1=A2;TextBox_Formula1=1;Textbox_rng3=L1", "L1", "=ROUND(A2,1)")>
    <InlineData("btn_math", 7, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=INT(A2)")>
    <InlineData("btn_math", 8, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=A2-INT(A2)")>
    <InlineData("btn_math", 9, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=ABS(A2)")>
    <InlineData("btn_math", 10, "Textbox_rng1=A2;TextBox_Formula1=3;Textbox_rng3=L1", "L1", "=MOD(A2,3)")>
    <InlineData("btn_math", 11, "TextBox_Num1=1;TextBox_Num2=6;Textbox_rng3=L1", "L1", "=RANDBETWEEN(1,6)")>
    <InlineData("btn_math", 201, "Textbox_rng1=A2;Textbox_rng2=B1:D10;Textbox_rng3=L1", "L1", "=BgColorSum(A2,$B$1:$D$10)")>
    <InlineData("btn_math", 202, "Textbox_rng1=A2;Textbox_rng2=B1:D10;Textbox_rng3=L1", "L1", "=BgColorCount(A2,$B$1:$D$10)")>
    <InlineData("btn_math", 203, "Textbox_rng1=A2;Textbox_rng2=B1:D10;Textbox_rng3=L1", "L1", "=FgColorSum(A2,$B$1:$D$10)")>
    <InlineData("btn_math", 204, "Textbox_rng1=A2;Textbox_rng2=B1:D10;Textbox_rng3=L1", "L1", "=FgColorCount(A2,$B$1:$D$10)")>
    <InlineData("btn_math", 205, "Textbox_rng1=A2;TextBox_Formula1=1;Textbox_rng3=L1", "L1", "=RoundEx(A2,1)")>
    <InlineData("btn_math", 206, "Textbox_rng1=B1:B10;Textbox_rng2=A1;Textbox_rng3=L1", "L1", "=MergeSum(B1,A1)")>
    <InlineData("btn_math", 207, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=MergeCellsCount(A2)")>
    <InlineData("btn_math", 208, "Textbox_rng1=B2:C3;ComboBox1=求平均数;Textbox_rng3=L1", "L1", "=AVERAGE(B2:C3,'Sheet2'!B2:C3,'Sheet3'!B2:C3)")>
    <InlineData("btn_math", 209, "Textbox_rng1=A1:A10;TextBox_Formula1=3;TextBox_Formula2=8;Textbox_rng2=L1", "L1", "=SUMPRODUCT(($A$1:$A$10>=3)*($A$1:$A$10<=8)*($A$1:$A$10))")>
    <InlineData("btn_math", 210, "Textbox_rng1=A2:A10;TextBox_Num1=3;Textbox_rng3=L1", "L1", "=SUMPRODUCT((MOD(ROW($A$2:$A$10)-2,3)=0)*$A$2:$A$10)")>
    <InlineData("btn_math", 211, "Textbox_rng1=B1:K1;TextBox_Num1=2;Textbox_rng3=L2", "L2", "=SUMPRODUCT((MOD(COLUMN($B$1:$K$1)-2,2)=0)*$B$1:$K$1)")>
    <InlineData("btn_math", 212, "Textbox_rng1=A1:A10;TextBox_Num1=3;CheckBox1=False;Textbox_rng3=L1", "L1", "=RandomSampling(A1:A10,3,False)")>
    <InlineData("btn_date", 100, "Textbox_rng3=L1", "L1", "=NOW()")>
    <InlineData("btn_date", 101, "Textbox_rng3=L1", "L1", "=TODAY()")>
    <InlineData("btn_date", 102, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=DATEVALUE(A2)")>
    <InlineData("btn_date", 103, "Textbox_rng1=A2;ComboBox1=yyyy年m月d日;Textbox_rng3=L1", "L1", "=TEXT(A2,""yyyy年m月d日"")")>
    <InlineData("btn_date", 104, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=ZhLunarDate(A2)")>
    <InlineData("btn_date", 0, "Textbox_rng1=A2;ComboBox1=星期;Textbox_rng3=L1", "L1", "=WEEKDAY(A2,2)")>
    <InlineData("btn_date", 1, "Textbox_rng1=A2;Textbox_rng2=B2;ComboBox1=月;Textbox_rng3=L1", "L1", "=DATEDIF(A2,B2,""m"")")>
    <InlineData("btn_date", 2, "Textbox_rng1=A2;TextBox_Num1=2;ComboBox1=年;Textbox_rng3=L1", "L1", "=EDATE(A2,24)")>
    <InlineData("btn_date", 201, "Textbox_rng1=A1:A10;TextBox_Formula1=2024-01-01;Textbox_rng3=L1", "L1", "=COUNTIFS($A$1:$A$10,"">=""&DATEVALUE(""2024-01-01""))")>
    <InlineData("btn_extract", 1, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=GetComment(A2)")>
    <InlineData("btn_extract", 2, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=BgColor(A2)")>
    <InlineData("btn_extract", 3, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=FgColor(A2)")>
    <InlineData("btn_extract", 4, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=MID(CELL(""filename"",A2),FIND(""]"",CELL(""filename"",A2))+1,255)")>
    <InlineData("btn_extract", 5, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=GetFormula(A2)")>
    <InlineData("btn_extract", 6, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=TextGetExp(A2)")>
    <InlineData("btn_extract", 7, "Textbox_rng1=A2;Textbox_rng3=L1", "L1", "=TextGetNum(A2)")>
    Public Sub Dialog_WritesItsFormula(ByVal handler As String, ByVal code As Integer, ByVal fills As String, ByVal target As String, ByVal formula As String)
        ' Targets are mostly E1 or L1, both blank on the fresh sheet; some codes write beside
        ' their source instead, so target names the cell the formula lands in: btn_text 210 fills
        ' the blank A13 of A12:A13 with =A12, and 213 over L2:L5 puts =max($L$1:L4)+1 in L5, a
        ' formula over the cells above it.
        Dim ws As Excel.Worksheet = DataSheet()
        ' Several rows show input turned into formula numbers. btn_date 2 with 2 and 年 yields
        ' EDATE(A2,24), the years given as months. btn_math 210 over A2:A10 with step 3 subtracts
        ' the first row, 2, so rows 2, 5 and 8 give MOD(…)=0 and are summed; 211 over B1:K1 with
        ' step 2 subtracts column 2 and sums B, D, F, H and J. btn_text 201 asking for field 2
        ' starts MID at 101, which fits (2−1)×100+1 with 100 spaces of padding per separator.
        Dim messages As List(Of String) = Run(handler, code, fills)
        ' Text the user types ends up inside string literals: a quote in TextBox2, as in a"b, is
        ' doubled in the formula. In btn_find 0, CheckBox1 set False produces TRUE as VLOOKUP's
        ' last argument, while the cross-sheet row, which leaves the box alone, gets FALSE.
        ' btn_math 208 names the same B2:C3 block on Sheet2 and Sheet3 as well as the source.
        Assert.Equal(formula, ws.Range(target).Formula)
        ' Exactly one message is expected, the one shown once the formula is written; a case that
        ' raised any further box fails here.
        Assert.Single(messages)
    End Sub

    ''' <summary>
    ''' A source picked on another sheet, at the target's own address: it is taken, and the formula
    ''' names that sheet ({p}), so it reads the chosen cells and not the target sheet's.
    ''' </summary>
    <Theory>
    <InlineData("btn_lg", 102, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=ISNUMBER({p}L1)")>
    <InlineData("btn_lg", 103, "Textbox_rng1='Sheet2'!L1;TextBox_Formula1=abc;Textbox_rng3=L1", "=ISNUMBER(FIND(""abc"",{p}L1))")>
    <InlineData("btn_lg", 105, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=IF(ISODD({p}L1),""奇数"",""偶数"")")>
    <InlineData("btn_lg", 1022, "Textbox_rng1='Sheet2'!L1;Textbox_rng2=B2;Textbox_rng3=L1", "=EXACT({p}L1,B2)")>
    <InlineData("btn_lg", 106, "Textbox_rng1='Sheet2'!L1;TextBox_Num1=50;TextBox_Num2=65;TextBox_Num3=75;TextBox_Num4=85;Textbox_rng3=L1", "=LOOKUP({p}L1,{0,50,65,75,85},{""不及格"",""及格"",""中"",""良"",""优""})")>
    <InlineData("btn_lg", 0, "Textbox_rng1='Sheet2'!L1;ComboBox1=<;TextBox_Formula1=5;TextBox_Formula2=小;TextBox_Formula3=大;Textbox_rng3=L1", "=IF({p}L1<5,""小"",""大"")")>
    <InlineData("btn_lg", 1, "Textbox_rng1='Sheet2'!L1;Textbox_rng2=B2;Textbox_rng3=L1", "=IF({p}L1=B2,""相同"",""不同"")")>
    <InlineData("btn_lg", 2, "Textbox_rng1='Sheet2'!L1;TextBox_Formula1=空;TextBox_Formula2=非空;Textbox_rng3=L1", "=IF(ISBLANK({p}L1),""空"",""非空"")")>
    <InlineData("btn_lg", 201, "Textbox_rng1='Sheet2'!L1;TextBox_Formula1=出错;Textbox_rng3=L1", "=IFERROR({p}L1, ""出错"")")>
    <InlineData("btn_lg", 204, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=FileExists({p}L1)")>
    <InlineData("btn_text", 100, "Textbox_rng1='Sheet2'!L1;TextBox_Num1=2;Textbox_rng3=L1", "=LEFT({p}L1,2)")>
    <InlineData("btn_text", 103, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=UPPER({p}L1)")>
    <InlineData("btn_text", 106, "Textbox_rng1='Sheet2'!L1;TextBox_Formula1=a;TextBox_Formula2=b;Textbox_rng3=L1", "=SUBSTITUTE({p}L1,""a"",""b"")")>
    <InlineData("btn_text", 0, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=TRIM({p}L1)")>
    <InlineData("btn_text", 1, "Textbox_rng1='Sheet2'!L1:M1;TextBox1=-;Textbox_rng3=L1", "={p}L1&""-""&{p}M1")>
    <InlineData("btn_text", 201, "Textbox_rng1='Sheet2'!L1;TextBox_Formula1=,;TextBox_Num1=2;Textbox_rng3=L1", "=TRIM(MID(SUBSTITUTE({p}L1,"","",REPT("" "",100)),101,100))")>
    <InlineData("btn_text", 202, "Textbox_rng1='Sheet2'!L1;Textbox_rng2=B2;Textbox_rng3=L1", "=TextMatchRate({p}L1,B2)")>
    <InlineData("btn_text", 203, "Textbox_rng1='Sheet2'!L1;Textbox_rng2='Sheet2'!B1:B10;Textbox_rng3=L1", "=TextMatch({p}L1,{p}$B$1:$B$10)")>
    <InlineData("btn_text", 204, "Textbox_rng1='Sheet2'!L1;Textbox_rng2=B2;TabControl1=1;Textbox_rng3=L1", "=TextCommon({p}L1,B2)")>
    <InlineData("btn_text", 205, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=PinYin({p}L1)")>
    <InlineData("btn_text", 206, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=ZhCode({p}L1)")>
    <InlineData("btn_text", 207, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=EvaluateRange({p}L1)")>
    <InlineData("btn_text", 208, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=EvaluateExp({p}L1)")>
    <InlineData("btn_text", 209, "Textbox_rng1='Sheet2'!L1;TextBox2=[;TextBox_Num2=1;rd6=True;TextBox6=];TextBox_Num6=1;Textbox_rng2=L1", "=CutMid({p}L1,1,""["",1,""]"")")>
    <InlineData("btn_text", 211, "Textbox_rng1='Sheet2'!L1;TextBox1=\d+;Textbox_rng3=L1", "=RegexString({p}L1,""\d+"")")>
    <InlineData("btn_text", 212, "Textbox_rng1='Sheet2'!L1;RadioButton2=True;Textbox_rng3=L1", "=COLUMN(INDIRECT({p}L1&""1""))")>
    <InlineData("btn_text", 214, "Textbox_rng1='Sheet2'!L1;cmbCode=PDF417;NumWidth=200;NumHeight=80;Textbox_rng3=L1", "=QRCodeZXing({p}L1,L1,1,200,80)")>
    <InlineData("btn_find", 100, "Textbox_rng1='Sheet2'!L1:L10;Textbox_rng3=L1", "=IF(COUNTIF({p}$L$1:$L$10,{p}L1)>1,""重复"","""")")>
    <InlineData("btn_find", 101, "Textbox_rng1='Sheet2'!L1;Textbox_rng2='Sheet2'!A1:D10;TextBox1=2;TextBox2=1;Textbox_rng3=L1", "=MLookup({p}L1,{p}$A$1:$D$10,2,1)")>
    <InlineData("btn_find", 0, "Textbox_rng1='Sheet2'!L1;Textbox_rng2=C1:D10;TextBox_Num1=2;Textbox_rng3=L1", "=VLOOKUP({p}L1,$C$1:$D$10,2,FALSE)")>
    <InlineData("btn_find", 1, "Textbox_rng1='Sheet2'!L1;Textbox_rng2=C1:H2;TextBox_Num1=2;Textbox_rng3=L1", "=HLOOKUP({p}L1,$C$1:$H$2,2,FALSE)")>
    <InlineData("btn_find", 2, "Textbox_rng1='Sheet2'!L1;Textbox_rng2=C1:C10;Textbox_rng4=B1:B10;Textbox_rng3=L1", "=INDEX($B$1:$B$10,MATCH({p}L1,$C$1:$C$10,0))")>
    <InlineData("btn_math", 100, "Textbox_rng1='Sheet2'!L1:L10;TextBox_Formula1=>5;Textbox_rng2=B1:B10;Textbox_rng3=L1", "=SUMIF({p}$L$1:$L$10,"">5"",$B$1:$B$10)")>
    <InlineData("btn_math", 101, "Textbox_rng1='Sheet2'!L1:L10;TextBox_Formula1=60;Textbox_rng2=B1:B10;Textbox_rng3=L1", "=AVERAGEIF({p}$L$1:$L$10,60,$B$1:$B$10)")>
    <InlineData("btn_math", 102, "Textbox_rng1='Sheet2'!L1:L10;TextBox_Formula1=>5;Textbox_rng3=L1", "=COUNTIF({p}$L$1:$L$10,"">5"")")>
    <InlineData("btn_math", 104, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=TEXT({p}L1,""[DBNum2]"")")>
    <InlineData("btn_math", 0, "Textbox_rng1='Sheet2'!L1:L10;Textbox_rng3=L1", "=SUM({p}$L$1:$L$10)")>
    <InlineData("btn_math", 1, "Textbox_rng1='Sheet2'!L1:L10;Textbox_rng3=L1", "=AVERAGE({p}$L$1:$L$10)")>
    <InlineData("btn_math", 2, "Textbox_rng1='Sheet2'!L1:L10;Textbox_rng3=L1", "=COUNT({p}$L$1:$L$10)")>
    <InlineData("btn_math", 3, "Textbox_rng1='Sheet2'!L1:L10;TextBox_Num1=2;Textbox_rng3=L1", "=LARGE({p}$L$1:$L$10,2)")>
    <InlineData("btn_math", 4, "Textbox_rng1='Sheet2'!L1:L10;TextBox_Num1=2;Textbox_rng3=L1", "=SMALL({p}$L$1:$L$10,2)")>
    <InlineData("btn_math", 5, "Textbox_rng1='Sheet2'!L1:L10;Textbox_rng3=L1", "=RANK({p}L1,{p}$L$1:$L$10)")>
    <InlineData("btn_math", 6, "Textbox_rng1='Sheet2'!L1;TextBox_Formula1=1;Textbox_rng3=L1", "=ROUND({p}L1,1)")>
    <InlineData("btn_math", 7, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=INT({p}L1)")>
    <InlineData("btn_math", 8, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "={p}L1-INT({p}L1)")>
    <InlineData("btn_math", 9, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=ABS({p}L1)")>
    <InlineData("btn_math", 10, "Textbox_rng1='Sheet2'!L1;TextBox_Formula1=3;Textbox_rng3=L1", "=MOD({p}L1,3)")>
    <InlineData("btn_math", 202, "Textbox_rng1='Sheet2'!L1;Textbox_rng2=B1:D10;Textbox_rng3=L1", "=BgColorCount({p}L1,$B$1:$D$10)")>
    <InlineData("btn_math", 203, "Textbox_rng1='Sheet2'!L1;Textbox_rng2=B1:D10;Textbox_rng3=L1", "=FgColorSum({p}L1,$B$1:$D$10)")>
    <InlineData("btn_math", 204, "Textbox_rng1='Sheet2'!L1;Textbox_rng2=B1:D10;Textbox_rng3=L1", "=FgColorCount({p}L1,$B$1:$D$10)")>
    <InlineData("btn_math", 205, "Textbox_rng1='Sheet2'!L1;TextBox_Formula1=1;Textbox_rng3=L1", "=RoundEx({p}L1,1)")>
    <InlineData("btn_math", 206, "Textbox_rng1='Sheet2'!L1:L10;Textbox_rng2='Sheet2'!A1;Textbox_rng3=L1", "=MergeSum({p}L1,{p}A1)")>
    <InlineData("btn_math", 207, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=MergeCellsCount({p}L1)")>
    <InlineData("btn_math", 210, "Textbox_rng1='Sheet2'!L2:L10;TextBox_Num1=3;Textbox_rng3=L2", "=SUMPRODUCT((MOD(ROW({p}$L$2:$L$10)-2,3)=0)*{p}$L$2:$L$10)")>
    <InlineData("btn_math", 211, "Textbox_rng1='Sheet2'!L1:M1;TextBox_Num1=2;Textbox_rng3=L1", "=SUMPRODUCT((MOD(COLUMN({p}$L$1:$M$1)-12,2)=0)*{p}$L$1:$M$1)")>
    <InlineData("btn_math", 212, "Textbox_rng1='Sheet2'!L1:L10;TextBox_Num1=3;CheckBox1=False;Textbox_rng3=L1", "=RandomSampling({p}L1:L10,3,False)")>
    <InlineData("btn_date", 102, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=DATEVALUE({p}L1)")>
    <InlineData("btn_date", 103, "Textbox_rng1='Sheet2'!L1;ComboBox1=yyyy年m月d日;Textbox_rng3=L1", "=TEXT({p}L1,""yyyy年m月d日"")")>
    <InlineData("btn_date", 104, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=ZhLunarDate({p}L1)")>
    <InlineData("btn_date", 0, "Textbox_rng1='Sheet2'!L1;ComboBox1=星期;Textbox_rng3=L1", "=WEEKDAY({p}L1,2)")>
    <InlineData("btn_date", 1, "Textbox_rng1='Sheet2'!L1;Textbox_rng2=B2;ComboBox1=月;Textbox_rng3=L1", "=DATEDIF({p}L1,B2,""m"")")>
    <InlineData("btn_date", 2, "Textbox_rng1='Sheet2'!L1;TextBox_Num1=2;ComboBox1=年;Textbox_rng3=L1", "=EDATE({p}L1,24)")>
    <InlineData("btn_date", 201, "Textbox_rng1='Sheet2'!L1:L10;TextBox_Formula1=2024-01-01;Textbox_rng3=L1", "=COUNTIFS('Sheet2'!$L$1:$L$10,"">=""&DATEVALUE(""2024-01-01""))")>
    <InlineData("btn_extract", 1, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=GetComment({p}L1)")>
    <InlineData("btn_extract", 2, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=BgColor({p}L1)")>
    <InlineData("btn_extract", 4, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=MID(CELL(""filename"",{p}L1),FIND(""]"",CELL(""filename"",{p}L1))+1,255)")>
    <InlineData("btn_extract", 5, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=GetFormula({p}L1)")>
    <InlineData("btn_extract", 6, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=TextGetExp({p}L1)")>
    <InlineData("btn_extract", 7, "Textbox_rng1='Sheet2'!L1;Textbox_rng3=L1", "=TextGetNum({p}L1)")>
    Public Sub Dialog_SourceOnOtherSheet_NamesItsSheet(ByVal handler As String, ByVal code As Integer, ByVal fills As String, ByVal formula As String)
        ' The source cell has the same address as the target, so a formula without the sheet
        ' prefix would point at its own cell; the expected text shows the prefix is there.
        Dim ws As Excel.Worksheet = DataSheet()
        ' Only rows whose fills end with "L2", the btn_math 210 case, write to L2; every other
        ' row, including those whose last field is Textbox_rng2, targets L1.
        Dim target As String = If(fills.EndsWith("L2"), "L2", "L1")
        ' The returned messages are not checked here; only the written formula is.
        Run(handler, code, fills)
        ' {p} becomes the quoted prefix with the workbook name in brackets, so for a workbook
        ' named Data.xlsx it reads '[Data.xlsx]Sheet2'!; the btn_date 201 row spells 'Sheet2'!
        ' without the workbook name, and Replace leaves it as written.
        Assert.Equal(formula.Replace("{p}", "'[" & ws.Parent.Name & "]Sheet2'!"), ws.Range(target).Formula)
    End Sub

    ''' <summary>
    ''' 正则提取's 常用正则 list hands back the decimal-number pattern, which takes 3.14 and not 1234.
    ''' </summary>
    <Fact>
    Public Sub Regex_CommonPattern_Decimal()
        ' Only the sheet and its A2 selection are needed; the dialog is opened directly rather
        ' than through Run, since its confirm button is never clicked.
        DataSheet()
        Dim f As Form = OpenDialog("btn_text", 211)
        Try
            ' Forms open before Button3 is clicked are noted, so the pattern list it opens is the
            ' single new form.
            Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
            Ctl(Of Button)(f, "Button3").PerformClick()
            Using cy As Form = Application.OpenForms.Cast(Of Form).Except(before).Single()
                ' cy2 is the list entry the test picks; the test expects it to carry the
                ' decimal-number pattern.
                Dim link As LinkLabel = Ctl(Of LinkLabel)(cy, "cy2")
                ' OnLinkClicked is protected, so reflection raises the click on the label's first
                ' link, as a user's click would.
                GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                ' Confirming the list hands the chosen pattern back into the dialog's TextBox1,
                ' read below.
                Ctl(Of Button)(cy, "B_ENT").PerformClick()
            End Using
            Dim pattern As String = Ctl(Of TextBox)(f, "TextBox1").Text
            ' Matches and DoesNotMatch search anywhere in the string, so the pattern must find a
            ' match inside 3.14 and none inside 1234; a bare run of digits would fail the second
            ' check.
            Assert.Matches(pattern, "3.14")
            Assert.DoesNotMatch(pattern, "1234")
        Finally
            ' Closed even when an assertion fails, so no stray dialog disturbs later
            ' before-and-after comparisons.
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each dialog's own refusal: nothing is written.
    ''' </summary>
    <Theory>
    <InlineData("btn_lg", 106, "Textbox_rng1=A2;TextBox_Num1=70;TextBox_Num2=60;Textbox_rng3=L1", "分数线必须从及格到优依次增大")>
    <InlineData("btn_lg", 0, "Textbox_rng1=A2;TextBox_Formula1=abc;Textbox_rng3=L1", "比较值只能是数字")>
    <InlineData("btn_text", 1, "Textbox_rng1=A1:B2;Textbox_rng3=L1", "请选择单行或者单列")>
    <InlineData("btn_text", 203, "Textbox_rng1=L1;Textbox_rng2=B1:B10;Textbox_rng3=L1", "存放公式的单元格不能是原单元格")>
    <InlineData("btn_text", 211, "Textbox_rng1=A2;TextBox1=;Textbox_rng3=L1", "请输入正则表达式")>
    <InlineData("btn_find", 0, "Textbox_rng1=A2;Textbox_rng2=C1:D10;TextBox_Num1=3;Textbox_rng3=L1", "返回列超出查找区域")>
    <InlineData("btn_math", 6, "Textbox_rng1=A2;TextBox_Formula1=x;Textbox_rng3=L1", "要保留的小数位数，只能是一个数字")>
    <InlineData("btn_math", 10, "Textbox_rng1=A2;TextBox_Formula1=0;Textbox_rng3=L1", "除数不能为0")>
    <InlineData("btn_math", 11, "TextBox_Num1=5;TextBox_Num2=3;Textbox_rng3=L1", "最小值不能大于最大值")>
    <InlineData("btn_date", 201, "Textbox_rng1=A1:A10;Textbox_rng3=L1", "日期范围：请至少输入一个内容")>
    <InlineData("btn_date", 201, "Textbox_rng1=A1:A10;TextBox_Formula1=abc;Textbox_rng3=L1", "日期格式不正确")>
    Public Sub Dialog_RefusesBadInput(ByVal handler As String, ByVal code As Integer, ByVal fills As String, ByVal message As String)
        ' Each row breaks one rule: thresholds 70 then 60 run downward, a comparison value is not
        ' a number, A1:B2 is neither one row nor one column, L1 is both source and target, the
        ' pattern is empty, column 3 exceeds the two-column C1:D10, the decimals are not a number,
        ' the divisor is 0, the minimum 5 exceeds the maximum 3, and the date range is missing or
        ' unparsable.
        Dim ws As Excel.Worksheet = DataSheet()
        ' The refusal must be the only message, so the dialog stops before writing or announcing
        ' success.
        Assert.Equal({message}, Run(handler, code, fills))
        ' L1 is blank on the fresh sheet and is the target in every row, so an empty formula there
        ' shows nothing was written.
        Assert.Equal("", ws.Range("L1").Formula)
    End Sub

End Class
