''' <summary>
''' One selected contact as the dialog lists it; the fields are kept as the raw text they were given.
''' </summary>
Public Class ContactItem
    Private m_FullName As String
    Private m_Mobile As String

    Public Sub New(ByVal FullName As String, ByVal MobileTelephoneNumber As String, ByVal Email1Address As String, ByVal CompanyName As String, ByVal HomeTelephoneNumber As String)
        Me.m_FullName = FullName
        Me.m_Mobile = MobileTelephoneNumber
    End Sub

    Public ReadOnly Property FullName() As String
        Get
            Return Me.m_FullName
        End Get
    End Property

    Public ReadOnly Property Mobile() As String
        Get
            Return Me.m_Mobile
        End Get
    End Property
End Class
