' Stand-in for Outlook's window and for the way Office's runtime loads an add-in, which can't run
' here: one explorer window over the items of a CSV folder, the add-in's command bars on top.
Imports System.IO
Imports System.Reflection
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Microsoft.VisualStudio.Tools.Office

Namespace OutlookStandIn

    Module Program
        ''' <summary>
        ''' Outlook.exe ADDIN.dll [FOLDER.csv] [--no-explorer]. The add-in runs in an AppDomain whose
        ''' configuration file is its own ADDIN.dll.config, as under Office's runtime.
        ''' </summary>
        <STAThread>
        Sub Main(ByVal args As String())
            Dim addInPath As String = Path.GetFullPath(args(0))
            If AppDomain.CurrentDomain.IsDefaultAppDomain() Then
                Dim setup As New AppDomainSetup
                setup.ApplicationBase = Path.GetDirectoryName(addInPath)
                setup.ConfigurationFile = addInPath & ".config"
                AppDomain.CreateDomain("AddIn", Nothing, setup).ExecuteAssembly(Assembly.GetExecutingAssembly().Location, args)
                Return
            End If
            Dim folder As String = Nothing
            If args.Length > 1 AndAlso Array.IndexOf(args, "--no-explorer") < 0 Then folder = args(1)
            Dim host As New OutlookHost(folder)
            host.LoadAddIn(addInPath)
            If host.Explorer Is Nothing Then
                host.Shutdown()
            Else
                ' As .NET Framework's WinForms does for Outlook: an event handler's exception is shown
                ' and the windows go on, where Mono would end the message loop.
                AddHandler System.Windows.Forms.Application.ThreadException, Sub(sender, e) System.Windows.Forms.MessageBox.Show(e.Exception.Message)
                System.Windows.Forms.Application.Run(host.Explorer)
            End If
        End Sub
    End Module

    ''' <summary>
    ''' The running session: its explorer (Nothing when started without one) and the loaded add-in.
    ''' </summary>
    Public Class OutlookHost
        Implements IServiceProvider, IHostItemProvider

        Public ReadOnly Explorer As ExplorerWindow
        Private addIn As IOfficeEntryPoint

        Public Sub New(ByVal folderCsv As String)
            ' Mono's WCF client completes a call through the current SynchronizationContext: with
            ' WinForms' own, a call made on the window's thread would wait for that same thread.
            WindowsFormsSynchronizationContext.AutoInstall = False
            Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            If folderCsv IsNot Nothing Then
                Explorer = New ExplorerWindow(ReadFolder(folderCsv))
                AddHandler Explorer.FormClosed, Sub() Shutdown()
            End If
            ApplicationClass.RunningExplorer = Explorer
        End Sub

        ''' <summary>
        ''' Header: MessageClass,FullName,MobileTelephoneNumber,Email1Address,CompanyName,HomeTelephoneNumber.
        ''' </summary>
        Private Shared Function ReadFolder(ByVal csv As String) As List(Of FolderItem)
            Dim items As New List(Of FolderItem)
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(csv)
                parser.SetDelimiters(",")
                parser.ReadFields()
                While Not parser.EndOfData
                    Dim fields As String() = parser.ReadFields()
                    If fields(0) = "IPM.Contact" Then
                        items.Add(New FolderContact(fields))
                    Else
                        items.Add(New FolderItem(fields))
                    End If
                End While
            End Using
            Return items
        End Function

        ''' <summary>
        ''' Creates the add-in's startup class and drives it as Office's runtime does.
        ''' </summary>
        Public Function LoadAddIn(ByVal addInPath As String) As Object
            Dim startup As Type = Array.Find(Assembly.LoadFrom(addInPath).GetTypes(), Function(t) t.IsDefined(GetType(StartupObjectAttribute), False))
            addIn = CType(Activator.CreateInstance(startup), IOfficeEntryPoint)
            addIn.Initialize(Me)
            addIn.InitializeDataBindings()
            addIn.FinishInitialization()
            Return addIn
        End Function

        Public Sub Shutdown()
            addIn.OnShutdown()
        End Sub

        Private Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
            If serviceType Is GetType(IHostItemProvider) Then Return Me
            Return Nothing
        End Function

        Private Function GetHostObject(ByVal primaryType As Type, ByVal primaryCookie As String) As Object Implements IHostItemProvider.GetHostObject
            If primaryType Is GetType(Microsoft.Office.Interop.Outlook.Application) Then Return New ApplicationClass
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' Lists the folder's items, multi-select; the selected rows, in list order, are the Selection.
    ''' </summary>
    Public Class ExplorerWindow
        Inherits Form
        Implements Explorer

        Public ReadOnly List As New ListView
        Private ReadOnly _commandBars As Microsoft.Office.Core.CommandBars

        Friend Sub New(ByVal items As List(Of FolderItem))
            Text = "Contacts - Outlook"
            Size = New Size(720, 420)
            List.View = View.Details
            List.FullRowSelect = True
            List.MultiSelect = True
            List.HideSelection = False
            List.Dock = DockStyle.Fill
            List.Columns.Add("Class", 100)
            List.Columns.Add("Full Name", 160)
            List.Columns.Add("Mobile", 140)
            List.Columns.Add("Company", 140)
            For Each item As FolderItem In items
                Dim contact As FolderContact = TryCast(item, FolderContact)
                Dim row As ListViewItem
                If contact Is Nothing Then
                    row = New ListViewItem(New String() {item.MessageClass, "", "", ""})
                Else
                    row = New ListViewItem(New String() {item.MessageClass, contact.FullName, contact.MobileTelephoneNumber, contact.CompanyName})
                End If
                row.Tag = item
                List.Items.Add(row)
            Next
            Controls.Add(List)
            _commandBars = New Microsoft.Office.Core.CommandBars(Me)
        End Sub

        Public ReadOnly Property CommandBars() As Microsoft.Office.Core.CommandBars Implements Explorer.CommandBars
            Get
                Return _commandBars
            End Get
        End Property

        Public ReadOnly Property Selection() As Selection Implements Explorer.Selection
            Get
                Dim selected As New List(Of Object)
                For Each index As Integer In List.SelectedIndices
                    selected.Add(List.Items(index).Tag)
                Next
                Return New ItemSelection(selected)
            End Get
        End Property
    End Class

    Friend Class ItemSelection
        Implements Selection

        Private ReadOnly items As List(Of Object)

        Friend Sub New(ByVal items As List(Of Object))
            Me.items = items
        End Sub

        Public ReadOnly Property Count() As Integer Implements Selection.Count
            Get
                Return items.Count
            End Get
        End Property

        Public Function Item(ByVal Index As Object) As Object Implements Selection.Item
            Return items(CInt(Index) - 1)
        End Function
    End Class

End Namespace
