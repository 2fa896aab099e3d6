' Stand-in for Outlook's object model (Microsoft.Office.Interop.Outlook), which can't run here:
' only the types and members that ObdeRen calls. The items come from the CSV that the host reads.
Namespace Microsoft.Office.Interop.Outlook

    Public Interface Application
        ReadOnly Property ActiveExplorer() As Explorer
    End Interface

    ''' <summary>
    ''' As Outlook's, a new instance attaches to the running session and sees its explorer.
    ''' </summary>
    Public Class ApplicationClass
        Implements Application

        Friend Shared RunningExplorer As Explorer

        Public ReadOnly Property ActiveExplorer() As Explorer Implements Application.ActiveExplorer
            Get
                Return RunningExplorer
            End Get
        End Property
    End Class

    Public Interface Explorer
        ReadOnly Property CommandBars() As Microsoft.Office.Core.CommandBars
        ReadOnly Property Selection() As Selection
    End Interface

    ''' <summary>
    ''' 1-based, as Outlook's collections are.
    ''' </summary>
    Public Interface Selection
        ReadOnly Property Count() As Integer
        Function Item(ByVal Index As Object) As Object
    End Interface

    Public Interface ContactItem
        ReadOnly Property MessageClass() As String
        ReadOnly Property FullName() As String
        ReadOnly Property MobileTelephoneNumber() As String
        ReadOnly Property Email1Address() As String
        ReadOnly Property CompanyName() As String
        ReadOnly Property HomeTelephoneNumber() As String
    End Interface

    Public Interface Items
    End Interface

    Public Interface MAPIFolder
    End Interface

    Public Interface CalendarView
    End Interface

    Public Interface ContactsModule
    End Interface

    Public Interface AppointmentItem
    End Interface

    Public Interface Inspector
    End Interface

    ''' <summary>
    ''' A row of the folder's CSV that is not a contact: it carries only its MessageClass.
    ''' </summary>
    Public Class FolderItem
        Protected ReadOnly fields As String()

        Friend Sub New(ByVal fields As String())
            Me.fields = fields
        End Sub

        Protected Function Field(ByVal index As Integer) As String
            If index < fields.Length Then Return fields(index)
            Return String.Empty
        End Function

        Public ReadOnly Property MessageClass() As String
            Get
                Return Field(0)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A row of class IPM.Contact, its columns in the header's order.
    ''' </summary>
    Public Class FolderContact
        Inherits FolderItem
        Implements ContactItem

        Friend Sub New(ByVal fields As String())
            MyBase.New(fields)
        End Sub

        Private ReadOnly Property ContactMessageClass() As String Implements ContactItem.MessageClass
            Get
                Return MessageClass
            End Get
        End Property

        Public ReadOnly Property FullName() As String Implements ContactItem.FullName
            Get
                Return Field(1)
            End Get
        End Property

        Public ReadOnly Property MobileTelephoneNumber() As String Implements ContactItem.MobileTelephoneNumber
            Get
                Return Field(2)
            End Get
        End Property

        Public ReadOnly Property Email1Address() As String Implements ContactItem.Email1Address
            Get
                Return Field(3)
            End Get
        End Property

        Public ReadOnly Property CompanyName() As String Implements ContactItem.CompanyName
            Get
                Return Field(4)
            End Get
        End Property

        Public ReadOnly Property HomeTelephoneNumber() As String Implements ContactItem.HomeTelephoneNumber
            Get
                Return Field(5)
            End Get
        End Property
    End Class

End Namespace
