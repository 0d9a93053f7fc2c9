' Stand-in for the Visual Studio Tools for Office runtime (Microsoft.Office.Tools, .Excel, .Ribbon): the add-in
' base class, its task panes, the factories the designer code names, and the loading Excel and the runtime do.
Imports Microsoft.Office.Core
Imports XL = Microsoft.Office.Interop.Excel

Namespace Microsoft.Office.Tools

''' <summary>
''' Base of an add-in class. AddInLoader.Load sets Application, runs Initialize, takes the ribbon object and the
''' automation object, then raises Startup.
''' </summary>
Public Class AddInBase
    Public Property Application As XL.Application
    Public ReadOnly Property Factory As New Excel.ApplicationFactory
    Public ReadOnly Property CustomTaskPanes As New CustomTaskPaneCollection
    ''' <summary>
    ''' What CreateRibbonExtensibilityObject returned at load; the host asks it for GetCustomUI and calls its callbacks.
    ''' </summary>
    Public ReadOnly Property RibbonExtensibility As IRibbonExtensibility
    Public Event Startup As EventHandler
    Public Event Shutdown As EventHandler

    ''' <summary>
    ''' The designer part's set-up, run after Application is set and before anything else.
    ''' </summary>
    Protected Overridable Sub Initialize()
    End Sub

    Protected Overridable Function RequestComAddInAutomationService() As Object
        Return Nothing
    End Function

    Protected Overridable Function CreateRibbonExtensibilityObject() As IRibbonExtensibility
        Return Nothing
    End Function

    Friend ReadOnly Property ProgId As String
        Get
            Return Me.GetType().Assembly.GetName().Name
        End Get
    End Property

    Friend Sub Start(app As XL.Application)
        Application = app
        Initialize()
        _RibbonExtensibility = CreateRibbonExtensibilityObject()
        ' The automation object is reached as Application.COMAddIns.Item(ProgId).Object, ProgId being the
        ' add-in's assembly name.
        app.COMAddIns.Add(ProgId, RequestComAddInAutomationService())
        RaiseEvent Startup(Me, EventArgs.Empty)
    End Sub

    Friend Sub [Stop]()
        RaiseEvent Shutdown(Me, EventArgs.Empty)
        Application.COMAddIns.Remove(ProgId)
    End Sub
End Class

Public NotInheritable Class AddInLoader
    ''' <summary>
    ''' Creates the add-in class className ("FormulaGuide.ThisAddIn", or assembly-qualified when its assembly may
    ''' not be loaded yet) for app and starts it.
    ''' </summary>
    Public Shared Function Load(className As String, app As XL.Application) As AddInBase
        Dim t As Type = If(Type.GetType(className), AppDomain.CurrentDomain.GetAssemblies().Select(Function(a) a.GetType(className)).FirstOrDefault(Function(x) x IsNot Nothing))
        If t Is Nothing Then Throw New TypeLoadException("No add-in class " & className)
        Dim addIn As AddInBase = DirectCast(Activator.CreateInstance(t, True), AddInBase)
        addIn.Start(app)
        Return addIn
    End Function

    ''' <summary>
    ''' Raises Shutdown and unregisters the add-in's automation object, as when Excel closes.
    ''' </summary>
    Public Shared Sub Unload(addIn As AddInBase)
        addIn.Stop()
    End Sub
End Class

Public Class CustomTaskPaneCollection
    Implements IEnumerable
    Private ReadOnly m_List As New List(Of CustomTaskPane)

    Public Function Add(control As UserControl, title As String) As CustomTaskPane
        Dim pane As New CustomTaskPane(control, title)
        m_List.Add(pane)
        Return pane
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return m_List.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_List.GetEnumerator()
    End Function
End Class

''' <summary>
''' A pane the host shows beside the sheet while Visible is True.
''' </summary>
Public Class CustomTaskPane
    Public ReadOnly Property Control As UserControl
    Public ReadOnly Property Title As String
    Public Property Visible As Boolean
    Public Property Width As Integer = 300

    Friend Sub New(control As UserControl, title As String)
        Me.Control = control
        Me.Title = title
    End Sub
End Class

End Namespace

Namespace Microsoft.Office.Tools.Excel

Public Class ApplicationFactory
    Public Function GetRibbonFactory() As Ribbon.RibbonFactory
        Return New Ribbon.RibbonFactory
    End Function
End Class

End Namespace

Namespace Microsoft.Office.Tools.Ribbon

Public Class RibbonFactory
End Class

Public MustInherit Class RibbonCollectionBase
    Protected Sub New(factory As RibbonFactory)
    End Sub
End Class

End Namespace
