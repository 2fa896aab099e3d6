''' <summary>
''' Reports whether Integer.Parse accepts the string, returning False for any exception, including
''' Nothing or overflow.
''' </summary>
Public Class Tools
    Public Shared Function TryParseToInt(ByVal myChar As String) As Boolean
        Try
            Integer.Parse(myChar)
            Return True
        Catch
            Return False
        End Try
    End Function

End Class
