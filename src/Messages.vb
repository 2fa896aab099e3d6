''' <summary>
''' Maps numeric status codes to fixed display text. One function handles send results (-10, -11,
''' -2, -3, -4, -7, -9) and the other handles login results (-1, -2, 2). Any other code falls back
''' to a generic string. The -2 send text is returned as written, with its literal X.
''' </summary>
Public Class Messages
    Public Shared Function GetMessageStringOnSendSms(ByVal type As Integer) As String
        Select Case type
            Case -10
                Return "Session Time Out"
            Case -11
                Return "Exception Error"
            Case -2
                Return "Message sent to  X receivers"
            Case -3
                Return "Not enough balance"
            Case -4
                Return "Error in receiver list"
            Case -7
                Return "Faild to Send Message"
            Case -9
                Return "Successfully Sent"
            Case Else
                Return "error"
        End Select

    End Function

    Public Shared Function getMessageStringOnlogIn(ByVal type As Integer?) As String
        Select Case type

            Case -1
                Return "Invalid UserName and Password"
            Case -2
                Return "Inactive account"
            Case 2
                Return "Invalid UserName or Password"
            Case Else
                Return "LogIn Error"
        End Select
    End Function
End Class
