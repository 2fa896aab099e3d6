' Measures SMS text length and turns that length into a segment count. There are separate rules
' for Latin and Unicode bodies, and carriage returns are dropped in both.
Imports System.Text.RegularExpressions

Public Class MessageLenght
    Public Shared Function CalculateMessageLenght(ByVal MessageBody As String) As Integer
        Dim length As Integer
        ' Escaping, removing the escaped CR and unescaping gives the length without CR characters,
        ' for example "ab" & vbCr & "c" gives 3.
        length = Regex.Unescape(Regex.Escape(MessageBody).Replace("\r", "")).Length
        Dim AfterLength As String
        AfterLength = MessageBody _
            .Replace("~", "") _
            .Replace("\", "") _
            .Replace("]", "") _
            .Replace("[", "") _
            .Replace("{", "") _
            .Replace("}", "") _
            .Replace("|", "") _
            .Replace("^", "")

        'getting the difference which showed how many escape cahrs stored in body
        length = length + (MessageBody.Length - AfterLength.Length)
        Return length
    End Function


    Public Shared Function CalculateMessageLenghtUnicode(ByVal MessageBody As String) As Integer
        Return MessageBody.Replace(vbCr, String.Empty).Length
    End Function


    Public Shared Function CalculateMessageCountLatin(ByVal MessageLength As Integer) As Integer
        If MessageLength <= 160 Then
            Return 1
        Else
            ' For example, 160 gives 1 and 161 gives Ceiling(1.045) = 2. The Double result is
            ' converted implicitly to Integer.
            Return Math.Ceiling(MessageLength / 154)
        End If
    End Function

    Public Shared Function CalculateMessageCountUnicode(ByVal MessageLength As Integer) As Integer
        If MessageLength <= 70 Then
            Return 1
        Else
            ' For example, 70 gives 1 and 71 gives Ceiling(71 / 64) = 2.
            Return Math.Ceiling(MessageLength / 64)
        End If
    End Function


End Class
