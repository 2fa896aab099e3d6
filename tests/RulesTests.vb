''' <summary>
''' Checks the add-in's rules with no dialog and no gateway: message lengths and part counts, the
''' texts for send and login codes, the GMT offset table, and the country table against its prefix
''' list.
''' </summary>
Public Class RulesTests
    <Fact>
    Public Sub MessageLengthCountsEscapeCharactersTwiceAndCarriageReturnsNotAtAll()
        ' "a[b]" is 1+2+1+2 = 6, since brackets count twice; adding CRLF counts the CR as nothing
        ' and the LF as one, giving 7; eight escape characters give 16.
        Assert.Equal(6, MessageLenght.CalculateMessageLenght("a[b]"))
        Assert.Equal(7, MessageLenght.CalculateMessageLenght("a[b]" & vbCrLf))
        Assert.Equal(16, MessageLenght.CalculateMessageLenght("~\][{}|^"))
        ' The Unicode length drops the CR as well: 2+1+2 = 5.
        Assert.Equal(5, MessageLenght.CalculateMessageLenghtUnicode("ab" & vbCrLf & "cd"))
        ' Latin: 160 fits one part, 161 needs two and 309 three; the Unicode cases below are 70
        ' for one part, 71 for two and 129 for three.
        Assert.Equal(1, MessageLenght.CalculateMessageCountLatin(160))
        Assert.Equal(2, MessageLenght.CalculateMessageCountLatin(161))
        Assert.Equal(3, MessageLenght.CalculateMessageCountLatin(309))
        Assert.Equal(1, MessageLenght.CalculateMessageCountUnicode(70))
        Assert.Equal(2, MessageLenght.CalculateMessageCountUnicode(71))
        Assert.Equal(3, MessageLenght.CalculateMessageCountUnicode(129))
    End Sub

    <Fact>
    Public Sub MessagesNameEachCodeAndFallBack()
        ' Unknown send codes fall back to "error", unknown login codes to "Invalid UserName or
        ' Password", and Nothing to "LogIn Error".
        Assert.Equal("Session Time Out", Messages.GetMessageStringOnSendSms(-10))
        Assert.Equal("Exception Error", Messages.GetMessageStringOnSendSms(-11))
        Assert.Equal("Message sent to  X receivers", Messages.GetMessageStringOnSendSms(-2))
        Assert.Equal("Not enough balance", Messages.GetMessageStringOnSendSms(-3))
        Assert.Equal("Error in receiver list", Messages.GetMessageStringOnSendSms(-4))
        Assert.Equal("Faild to Send Message", Messages.GetMessageStringOnSendSms(-7))
        Assert.Equal("Successfully Sent", Messages.GetMessageStringOnSendSms(-9))
        Assert.Equal("error", Messages.GetMessageStringOnSendSms(0))
        Assert.Equal("Invalid UserName and Password", Messages.getMessageStringOnlogIn(-1))
        Assert.Equal("Inactive account", Messages.getMessageStringOnlogIn(-2))
        Assert.Equal("Invalid UserName or Password", Messages.getMessageStringOnlogIn(2))
        Assert.Equal("LogIn Error", Messages.getMessageStringOnlogIn(Nothing))
    End Sub

    <Fact>
    Public Sub GmtOffsetsRunInOrderAndCountriesLineUpWithTheirPrefixes()
        Dim gmt As DataTable = GmtCoutry.loadcmb()
        Assert.Equal(25, gmt.Rows.Count)
        ' Row i holds offset i - 12, so row 0 is -12 and row 24 is +12.
        For i As Integer = 0 To 24
            Assert.Equal(i - 12, CInt(gmt.Rows(i)("Value")))
        Next
        Dim countries As DataTable = GmtCoutry.loadcountries()
        Assert.Equal(countries.Rows.Count, GmtCoutry.listOfCountryPrefix.Count)
        ' The country table and the prefix list match index for index; JERSEY's value is 44.
        For i As Integer = 0 To countries.Rows.Count - 1
            Assert.Equal(CStr(countries.Rows(i)("Value")), GmtCoutry.listOfCountryPrefix(i).countryCallingCode)
        Next
        Assert.Equal("44", CStr(countries.Select("Text = 'JERSEY'")(0)("Value")))
        ' getCountries throws here rather than returning the countries.
        Assert.ThrowsAny(Of Exception)(Sub() Call New DataTools.CountriesReader().getCountries())
    End Sub
End Class
