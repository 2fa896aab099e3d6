' Stand-in for the Office add-in runtime (VSTO), which can't run here: only the types and members
' that ThisAddIn and its designer file call. The host hands the add-in its Application through
' IHostItemProvider and drives it through IOfficeEntryPoint, as Office's runtime does.
Namespace Microsoft.VisualStudio.Tools.Applications.Runtime

    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute

        Public Sub New(ByVal index As Integer)
        End Sub
    End Class

    Public Interface IHostItemProvider
        Function GetHostObject(ByVal primaryType As Type, ByVal primaryCookie As String) As Object
    End Interface

    ''' <summary>
    ''' The document's cached data; an add-in of Outlook has none, so DataHost is Nothing.
    ''' </summary>
    Public Interface ICachedDataHost
        ReadOnly Property IsCacheInitialized() As Boolean
        Sub FillCachedData(ByVal hostItem As Object)
        Sub StartCaching(ByVal hostItem As Object, ByVal memberName As String)
        Sub StopCaching(ByVal hostItem As Object, ByVal memberName As String)
        Function IsCached(ByVal hostItem As Object, ByVal memberName As String) As Boolean
        Function NeedsFill(ByVal hostItem As Object, ByVal memberName As String) As Boolean
    End Interface

End Namespace

Namespace Microsoft.VisualStudio.Tools.Office

    ''' <summary>
    ''' What the runtime calls on an add-in, in this order: Initialize, InitializeDataBindings,
    ''' FinishInitialization; OnShutdown when the host closes.
    ''' </summary>
    Public Interface IOfficeEntryPoint
        Sub Initialize(ByVal hostContext As IServiceProvider)
        Sub InitializeDataBindings()
        Sub FinishInitialization()
        Sub OnShutdown()
    End Interface

End Namespace

Namespace Microsoft.Office.Tools

    Public Class CustomTaskPane
    End Class

    Public Class CustomTaskPaneCollection
        Public Sub New(ByVal itemProvider As Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider, ByVal hostContext As IServiceProvider, ByVal primaryCookie As String, ByVal container As Object, ByVal identifier As String)
        End Sub

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose()
        End Sub
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Outlook

    Public Interface IFormRegion
    End Interface

    Public Class FormRegionReadOnlyCollection
        Public Sub New()
        End Sub

        Public Sub New(ByVal list As IList(Of IFormRegion))
        End Sub
    End Class

    Public Class OutlookAddIn
        Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint

        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        Private _hostContext As IServiceProvider

        Public Sub New(ByVal primaryCookie As String, ByVal identifier As String)
        End Sub

        Protected ReadOnly Property HostContext() As IServiceProvider
            Get
                Return _hostContext
            End Get
        End Property

        Protected ReadOnly Property ItemProvider() As Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider
            Get
                Return CType(_hostContext.GetService(GetType(Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider)), Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider)
            End Get
        End Property

        Protected ReadOnly Property DataHost() As Microsoft.VisualStudio.Tools.Applications.Runtime.ICachedDataHost
            Get
                Return Nothing
            End Get
        End Property

        Protected Function GetHostItem(Of T)(ByVal primaryType As Type, ByVal primaryCookie As String) As T
            Return CType(ItemProvider.GetHostObject(primaryType, primaryCookie), T)
        End Function

        Private Sub EntryInitialize(ByVal hostContext As IServiceProvider) Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.Initialize
            _hostContext = hostContext
            Initialize()
        End Sub

        Protected Overridable Sub Initialize()
        End Sub

        Protected Overridable Sub InitializeDataBindings() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.InitializeDataBindings
        End Sub

        Protected Overridable Sub FinishInitialization() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.FinishInitialization
        End Sub

        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnShutdown() Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint.OnShutdown
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        Protected Sub BeginInit()
        End Sub

        Protected Sub EndInit()
        End Sub

        ''' <summary>
        ''' The stand-in shows no form regions.
        ''' </summary>
        Public Function GetFormRegions() As IList(Of IFormRegion)
            Return New List(Of IFormRegion)
        End Function

        ''' <summary>
        ''' The explorer argument is ignored and a new, empty T comes back, whereas the VSTO runtime
        ''' gathers the form regions open in that window; the inspector overload below does the
        ''' same.
        ''' </summary>
        Public Function GetFormRegions(Of T As {FormRegionReadOnlyCollection, New})(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer) As T
            Return New T
        End Function

        Public Function GetFormRegions(Of T As {FormRegionReadOnlyCollection, New})(ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector) As T
            Return New T
        End Function
    End Class

End Namespace
