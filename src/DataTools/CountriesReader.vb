' Reads country rows from an XML document and streams them to callers through two optional
' delegates rather than returning a list. Set _delCountries and _delEndJob before calling
' getCountries: the first gets one CountriesInfo per row, and the second fires once all rows are
' done.
Imports System.IO
Imports System.Xml
Imports System.Resources

Namespace DataTools
Public Class CountriesReader

    ' Raise Delegates
    Public _delCountries As delCountries
    Public _delEndJob As delEndJob

    Public Sub getCountries()

        Dim tmpFileStream As FileStream = Nothing

        Dim XMLDoc As XmlDocument
        Dim CountryInfo As CountriesInfo
        XMLDoc = New System.Xml.XmlDocument
        Dim TableList As XmlNodeList = Nothing
        Dim CountryList As XmlNodeList = Nothing

        Dim i As Integer

        Try

            ' Any exception below stops the loop and is passed on to the caller.
            XMLDoc.InnerXml = Nothing
            TableList = XMLDoc.GetElementsByTagName("Table")
            ' Only the first Table element is read, and each of its children is one country. With
            ' no Table element the indexer gives Nothing, and reading ChildNodes then throws.
            CountryList = TableList(0).ChildNodes

            For i = 0 To CountryList.Count - 1

                CountryInfo = New CountriesInfo()

                ' Child positions are fixed: 0 is the name, 1 is GMT and 2 is the calling code. A
                ' row with fewer than three children throws here.
                CountryInfo.countryName = CountryList.Item(i).ChildNodes(0).InnerText
                CountryInfo.countryGMT = CountryList.Item(i).ChildNodes(1).InnerText
                CountryInfo.countryCallingCode = CountryList.Item(i).ChildNodes(2).InnerText
                If _delCountries IsNot Nothing Then _delCountries(CountryInfo)

            Next
            ' This runs only after every row has been delivered, so a failure part way through
            ' skips the end-of-job signal.
            If _delEndJob IsNot Nothing Then _delEndJob()

            If tmpFileStream IsNot Nothing Then tmpFileStream.Close()

        Catch objE As Exception
            ' A bare Throw rethrows the original exception with its stack trace intact.
            Throw
        End Try


    End Sub


#Region "Delegates"

    ' ----------------------------------------------
    '   System Wide Delegates
    ' ----------------------------------------------

    ' part. XMLSettings
    Public Delegate Sub delCountries(ByVal countryInfo As CountriesInfo)
    Public Delegate Sub delEndJob()
#End Region

End Class
End Namespace
