' Stand-in for the SMS gateway's SOAP web service, which can't be had here: a small working server
' on 127.0.0.1 with the operations that the add-in calls. Accounts come from a file; balances
' change in memory while it runs; each message sent is written as one line to the console and to
' the outbox file.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Namespace SmsGatewayStandIn

    Module Program
        ''' <summary>
        ''' SmsGateway.exe ACCOUNTS [--outbox FILE] [--version V]
        ''' </summary>
        Sub Main(ByVal args As String())
            Dim outbox As String = "outbox.txt"
            Dim version As String = "1.0"
            For i As Integer = 1 To args.Length - 2
                If args(i) = "--outbox" Then outbox = args(i + 1)
                If args(i) = "--version" Then version = args(i + 1)
            Next
            Dim server As New Gateway(args(0), outbox, version)
            server.Start()
            Console.WriteLine("SMS gateway stand-in listening at " & Gateway.Address)
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Sub
    End Module

    Public Class Account
        Public Password As String
        Public Active As Boolean
        Public Balance As Decimal
        Public SenderIds As String()
    End Class

    Public Class Gateway
        ''' <summary>
        ''' The address of the client endpoint in src/app.config.
        ''' </summary>
        Public Const Address As String = "http://127.0.0.1:8731/"
        Private Const Ns As String = "http://webservice.moursel.com/"

        Private ReadOnly Accounts As New Dictionary(Of String, Account)
        Private ReadOnly Version As String
        Private ReadOnly outbox As String
        Private ReadOnly sessions As New Dictionary(Of String, Account)

        Public Sub New(ByVal accountsFile As String, ByVal outbox As String, ByVal version As String)
            Me.outbox = outbox
            Me.Version = version
            For Each line As String In File.ReadAllLines(accountsFile)
                If line.Trim() = String.Empty OrElse line.StartsWith("#") Then Continue For
                Dim f As String() = line.Split(","c)
                Dim account As New Account
                account.Password = f(1)
                account.Active = f(2).Trim().ToLower() = "yes"
                account.Balance = Decimal.Parse(f(3), Globalization.CultureInfo.InvariantCulture)
                account.SenderIds = f(4).Split(";"c)
                Accounts(f(0)) = account
            Next
        End Sub

        Public Sub Start()
            Dim listener As New HttpListener
            listener.Prefixes.Add(Address)
            listener.Start()
            listener.BeginGetContext(AddressOf OnContext, listener)
        End Sub

        ''' <summary>
        ''' One pending BeginGetContext at a time: the next is begun once this one has its request.
        ''' </summary>
        Private Sub OnContext(ByVal result As IAsyncResult)
            Dim current As HttpListener = CType(result.AsyncState, HttpListener)
            Dim context As HttpListenerContext
            Try
                context = current.EndGetContext(result)
                current.BeginGetContext(AddressOf OnContext, current)
            Catch ex As Exception
                Return
            End Try
            Dim status As Integer = 200
            Dim reply As String
            Try
                Dim request As New XmlDocument
                request.Load(context.Request.InputStream)
                Dim call_ As XmlElement = Nothing
                For Each node As XmlNode In request.DocumentElement.ChildNodes
                    If node.LocalName = "Body" Then call_ = CType(node, XmlElement).FirstChild
                Next
                Dim args As New Dictionary(Of String, String)
                args("op") = call_.LocalName
                For Each node As XmlNode In call_.ChildNodes
                    args(node.LocalName) = node.InnerText
                Next
                SyncLock Accounts
                    reply = Answer(args)
                End SyncLock
            Catch ex As Exception
                status = 500
                reply = Envelope("<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" & System.Security.SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>")
            End Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(reply)
            context.Response.KeepAlive = False
            context.Response.StatusCode = status
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.ContentLength64 = bytes.Length
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        End Sub

        Private Function Answer(ByVal args As Dictionary(Of String, String)) As String
            Dim op As String = args("op")
            Dim account As Account = Nothing
            If args.ContainsKey("logId") Then sessions.TryGetValue(args("logId"), account)
            Select Case op
                Case "ClientLogIn"
                    Return Result(op, New String() {LogIn(args("userName"), args("password"))})
                Case "getSenderID"
                    Return Result(op, If(account Is Nothing, New String() {}, account.SenderIds))
                Case "getBalance"
                    Return Result(op, If(account Is Nothing, "-10", account.Balance.ToString(Globalization.CultureInfo.InvariantCulture)))
                Case "sendSMScs"
                    Dim code As String = Send(account, args)
                    Console.WriteLine(String.Join(" ", op, args("receivers").Split("~"c).Length - 1, "receivers, last", args("last"), "->", code))
                    Return Result(op, code)
                Case "gov"
                    Return Result(op, Version)
            End Select
            Throw New InvalidOperationException("Unknown operation " & op)
        End Function

        ''' <summary>
        ''' A new session id for an active account whose password matches; "-1" for an unknown user
        ''' name or a wrong password, "-2" for an inactive account.
        ''' </summary>
        Private Function LogIn(ByVal userName As String, ByVal password As String) As String
            Dim account As Account = Nothing
            If userName Is Nothing OrElse Not Accounts.TryGetValue(userName, account) OrElse account.Password <> password Then Return "-1"
            If Not account.Active Then Return "-2"
            Dim session As String = Guid.NewGuid().ToString("N")
            sessions(session) = account
            Return session
        End Function

        ''' <summary>
        ''' Receivers come as "0" followed by "~" and one number each. One credit a receiver.
        ''' </summary>
        Private Function Send(ByVal account As Account, ByVal args As Dictionary(Of String, String)) As String
            If account Is Nothing Then Return "-10"
            Dim receivers As New List(Of String)(args("receivers").Split("~"c))
            receivers.RemoveAt(0)
            For Each receiver As String In receivers
                If receiver = String.Empty OrElse Not receiver.All(AddressOf Char.IsDigit) Then Return "-4"
            Next
            If account.Balance < receivers.Count Then Return "-3"
            account.Balance -= receivers.Count
            Dim sentOn As String = If(args("dateToSend") = "0", "now", args("dateToSend"))
            Dim text As String = args("text").Replace(vbCr, "").Replace(vbLf, "\n")
            For Each receiver As String In receivers
                Dim line As String = String.Join(vbTab, receiver, args("senderId"), args("msgType"), sentOn, text)
                Console.WriteLine(line)
                File.AppendAllText(outbox, line & Environment.NewLine)
            Next
            Return "-9"
        End Function

        Private Shared Function Result(ByVal op As String, ByVal value As Object) As String
            Dim xml As New StringBuilder
            Using writer As XmlWriter = XmlWriter.Create(xml, New XmlWriterSettings With {.OmitXmlDeclaration = True})
                writer.WriteStartElement(op & "Response", Ns)
                writer.WriteStartElement(op & "Result", Ns)
                If TypeOf value Is String() Then
                    For Each item As String In CType(value, String())
                        writer.WriteElementString("string", Ns, item)
                    Next
                Else
                    writer.WriteString(CStr(value))
                End If
                writer.WriteEndElement()
                writer.WriteEndElement()
            End Using
            Return Envelope(xml.ToString())
        End Function

        Private Shared Function Envelope(ByVal body As String) As String
            Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" & body & "</soap:Body></soap:Envelope>"
        End Function
    End Class

End Namespace
