' Holds one country record as four string properties, each a plain get/set over its own private
' field with no checks or conversion. CountriesReader creates one per XML row, fills the name, GMT
' and calling code, and hands it to its callback.
Namespace DataTools
Public Class CountriesInfo
    Private m_countryName As String
    Private m_countryCallingCode As String
    Private m_countryGMT As String
    ''' <summary>
    ''' Nothing shown assigns this field, so records built by CountriesReader leave it as Nothing.
    ''' </summary>
    Private m_countryNumberLength As String

    Public Property countryName() As String
        Get
            Return Me.m_countryName
        End Get
        Set(ByVal value As String)
            Me.m_countryName = value
        End Set
    End Property

    Public Property countryCallingCode() As String
        Get
            Return Me.m_countryCallingCode
        End Get
        Set(ByVal value As String)
            Me.m_countryCallingCode = value
        End Set
    End Property

    Public Property countryGMT() As String
        Get
            Return Me.m_countryGMT
        End Get
        Set(ByVal value As String)
            Me.m_countryGMT = value
        End Set
    End Property

    Public Property countryNumberLength() As String
        Get
            Return Me.m_countryNumberLength
        End Get
        Set(ByVal value As String)
            Me.m_countryNumberLength = value
        End Set
    End Property
End Class
End Namespace
