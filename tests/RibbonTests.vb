Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports Microsoft.Office.Core

''' <summary>
''' The ribbon object Excel gets from ThisAddIn, its XML, and its callbacks.
''' </summary>
Public Class RibbonTests
    ''' <summary>
    ''' Element lookups such as tab and button must be qualified with this customUI namespace or
    ''' Descendants finds nothing, while attribute lookups like onAction and tag take no namespace.
    ''' </summary>
    Private Shared ReadOnly ns As XNamespace = "http://schemas.microsoft.com/office/2009/07/customui"

    ''' <summary>
    ''' Builds the XML afresh on each call from a new Ribbon for the Excel workbook ribbon id; Parse
    ''' throws if the returned string is not well-formed XML.
    ''' </summary>
    Private Shared Function RibbonXml() As XDocument
        Return XDocument.Parse(New Ribbon().GetCustomUI("Microsoft.Excel.Workbook"))
    End Function

    ''' <summary>
    ''' Lets a test call a ribbon callback directly with a chosen Id and Tag, without Excel creating
    ''' the control.
    ''' </summary>
    Private Class RibbonControl
        Implements IRibbonControl
        Public Property Id As String Implements IRibbonControl.Id
        Public Property Tag As String Implements IRibbonControl.Tag
    End Class

    <Fact>
    Public Sub CustomUI_EveryCallbackIsAPublicMethodOfTheRibbon()
        Dim xml As XDocument = RibbonXml()
        Assert.Equal("公式向导", xml.Descendants(ns + "tab").Single().Attribute("label").Value)
        Assert.NotNull(GetType(Ribbon).GetMethod(xml.Root.Attribute("onLoad").Value))
        For Each action As XAttribute In xml.Descendants().Attributes("onAction")
            Dim m As MethodInfo = GetType(Ribbon).GetMethod(action.Value)
            ' The callback name is the assertion message, so a failure names the missing method.
            Assert.True(m IsNot Nothing AndAlso m.IsPublic, action.Value)
            ' Single throws unless the method has exactly one parameter, so any other signature
            ' also fails the test.
            Assert.Equal(GetType(IRibbonControl), m.GetParameters().Single().ParameterType)
        Next
    End Sub

    ''' <summary>
    ''' The buttons of each index handler are exactly the codes its Select Case handles.
    ''' </summary>
    <Fact>
    Public Sub CustomUI_HasOneButtonPerConnectCode()
        ' Climbs four folders from the test output directory to reach the add-in's source, so the
        ' test depends on that folder layout.
        Dim source As String = File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "002_FormulaGuide", "src", "Connect_2007.vb"))
        Dim xml As XDocument = RibbonXml()
        For Each handler As String In {"btn_lg", "btn_text", "btn_find", "btn_math", "btn_date", "btn_extract"}
            ' The lazy .*? with Singleline captures up to the first End Sub across lines; with no
            ' match the body is empty and no codes are found.
            Dim body As String = Regex.Match(source, "Sub " & handler & "\(index As Integer\)(.*?)End Sub", RegexOptions.Singleline).Groups(1).Value
            ' Both lists are sorted as strings (for example "10" before "2"), so only the set of
            ' values matters; a repeated Case number would need a second button with that tag.
            Dim codes As IEnumerable(Of String) = Regex.Matches(body, "Case (\d+)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).OrderBy(Function(c) c)
            Dim tags As IEnumerable(Of String) = xml.Descendants(ns + "button").Where(Function(b) b.Attribute("onAction").Value = handler).Select(Function(b) b.Attribute("tag").Value).OrderBy(Function(c) c)
            Assert.Equal(codes, tags)
        Next
    End Sub

    <Fact>
    Public Sub Callback_WithCtrlHeld_AsksHelpServiceInsteadOfOpening()
        ' Reading App loads the add-in once, which also starts the server, before the callback
        ' runs.
        App.ToString()
        Assert.False(Comm.IsCtrlON())
        ' Reaches the private keyboard state of Mono's X11 Windows Forms backend; without that
        ' backend GetType returns Nothing and the next line throws.
        Dim keyboard As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim keyState As Byte() = keyboard.GetType().GetField("key_state_table", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(keyboard)
        Dim before As Integer = Application.OpenForms.Count
        ' Setting the high bit &H80 marks Ctrl as down, which is what makes IsCtrlON report true.
        keyState(Keys.ControlKey) = &H80
        Try
            Assert.True(Comm.IsCtrlON())
            Call New Ribbon().btn_math(New RibbonControl With {.Id = "btn_math_0", .Tag = "0"})
        Finally
            ' Clears the key in Finally so a failing callback cannot leave Ctrl held for later
            ' tests.
            keyState(Keys.ControlKey) = 0
        End Try
        Assert.Contains("/tip?id=btn_math_0", StandIn.Server.Requests)
        Assert.Equal(before, Application.OpenForms.Count)
    End Sub
End Class
