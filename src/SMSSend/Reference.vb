Option Strict Off
Option Explicit On


Namespace SMSSend

    ''' <summary>
    ''' The service's string arrays: one "string" element an item.
    ''' </summary>
    <System.Runtime.Serialization.CollectionDataContractAttribute(Name:="ArrayOfString", [Namespace]:="http://webservice.moursel.com/", ItemName:="string")>  _
    Public Class ArrayOfString
        Inherits System.Collections.Generic.List(Of String)
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class ClientLogInRequest
        
        ''' <summary>
        ''' Because the message is not wrapped, this member alone forms the SOAP body, serialized as
        ''' one ClientLogIn element in the service's namespace; the data members of
        ''' ClientLogInRequestBody become its children.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ClientLogIn", [Namespace]:="http://webservice.moursel.com/", Order:=0)>  _
        Public Body As ObdeRen.SMSSend.ClientLogInRequestBody
        
        ''' <summary>
        ''' Leaves Body as Nothing; ServiceSoapClient.ClientLogIn fills it in right after
        ''' construction, before the message is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes an already filled body; the object is stored by reference, so later changes to it
        ''' show in this request.
        ''' </summary>
        Public Sub New(ByVal Body As ObdeRen.SMSSend.ClientLogInRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://webservice.moursel.com/")>  _
    Partial Public Class ClientLogInRequestBody
        
        ''' <summary>
        ''' EmitDefaultValue False drops the element when userName is Nothing, while an empty string
        ''' is still written. With no Order, DataContractSerializer writes this member before those
        ''' given an Order, so userName precedes password.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public userName As String
        
        ''' <summary>
        ''' Order 1 places password after userName; changing an Order changes the element sequence
        ''' the serializer writes and expects.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public password As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class ClientLogInResponse
        
        ''' <summary>
        ''' The reply body must carry a ClientLogInResponse element in the service's namespace for
        ''' this member to be filled from it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ClientLogInResponse", [Namespace]:="http://webservice.moursel.com/", Order:=0)>  _
        Public Body As ObdeRen.SMSSend.ClientLogInResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ObdeRen.SMSSend.ClientLogInResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://webservice.moursel.com/")>  _
    Partial Public Class ClientLogInResponseBody
        
        ''' <summary>
        ''' If the reply omits this element, the field keeps its default Nothing, and
        ''' ServiceSoapClient.ClientLogIn returns Nothing rather than an empty list, so callers need
        ''' a null check.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public ClientLogInResult As ObdeRen.SMSSend.ArrayOfString
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class getSenderIDRequest
        
        ''' <summary>
        ''' Same unwrapped pattern as ClientLogInRequest: the getSenderID element, holding logId, is
        ''' the whole SOAP body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getSenderID", [Namespace]:="http://webservice.moursel.com/", Order:=0)>  _
        Public Body As ObdeRen.SMSSend.getSenderIDRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ObdeRen.SMSSend.getSenderIDRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://webservice.moursel.com/")>  _
    Partial Public Class getSenderIDRequestBody
        
        ''' <summary>
        ''' A Nothing logId is left out of the message entirely; the proxy passes on whatever string
        ''' the caller gives without checking it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public logId As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class getSenderIDResponse
        
        ''' <summary>
        ''' The reply body must hold a getSenderIDResponse element in the service's namespace to
        ''' fill this member.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getSenderIDResponse", [Namespace]:="http://webservice.moursel.com/", Order:=0)>  _
        Public Body As ObdeRen.SMSSend.getSenderIDResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ObdeRen.SMSSend.getSenderIDResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://webservice.moursel.com/")>  _
    Partial Public Class getSenderIDResponseBody
        
        ''' <summary>
        ''' Arrives as an ArrayOfString, repeated string elements read into a List(Of String); when
        ''' missing it stays Nothing, as ClientLogInResult does.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public getSenderIDResult As ObdeRen.SMSSend.ArrayOfString
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class getBalanceRequest
        
        ''' <summary>
        ''' Element getBalance, whose one child is logId from getBalanceRequestBody.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getBalance", [Namespace]:="http://webservice.moursel.com/", Order:=0)>  _
        Public Body As ObdeRen.SMSSend.getBalanceRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ObdeRen.SMSSend.getBalanceRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://webservice.moursel.com/")>  _
    Partial Public Class getBalanceRequestBody
        
        ''' <summary>
        ''' Carries the same single logId as getSenderIDRequestBody; the two bodies differ only in
        ''' the element name set on their request classes.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public logId As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class getBalanceResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getBalanceResponse", [Namespace]:="http://webservice.moursel.com/", Order:=0)>  _
        Public Body As ObdeRen.SMSSend.getBalanceResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ObdeRen.SMSSend.getBalanceResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://webservice.moursel.com/")>  _
    Partial Public Class getBalanceResponseBody
        
        ''' <summary>
        ''' The balance comes back as text, not a number, so any arithmetic on it needs a parse of
        ''' whatever format the service sends.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public getBalanceResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class sendSMScsRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="sendSMScs", [Namespace]:="http://webservice.moursel.com/", Order:=0)>  _
        Public Body As ObdeRen.SMSSend.sendSMScsRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ObdeRen.SMSSend.sendSMScsRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://webservice.moursel.com/")>  _
    Partial Public Class sendSMScsRequestBody
        
        ''' <summary>
        ''' No Order, so logId is written first; the other seven members follow by Order 1 to 7,
        ''' whatever order ServiceSoapClient.sendSMScs assigns them in.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public logId As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public text As String
        
        ''' <summary>
        ''' receivers is one string, not a list; the proxy sends it unchanged, so any joining of
        ''' several numbers happens before sendSMScs is called.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public receivers As String
        
        ''' <summary>
        ''' IsRequired and the default EmitDefaultValue mean msgType is always written, even when it
        ''' is 0; mode and last behave the same, unlike the string members, which drop out when
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=3)>  _
        Public msgType As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public senderId As String
        
        ''' <summary>
        ''' dateToSend is plain text; the proxy neither formats nor checks it, so its format is left
        ''' to the caller.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public dateToSend As String
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=6)>  _
        Public mode As Integer
        
        ''' <summary>
        ''' last is sent as a number even at 0; the proxy gives it no meaning of its own.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=7)>  _
        Public last As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class sendSMScsResponse
        
        ''' <summary>
        ''' Matches the sendSMScsResponse element of the reply, whose only child is the result
        ''' string.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="sendSMScsResponse", [Namespace]:="http://webservice.moursel.com/", Order:=0)>  _
        Public Body As ObdeRen.SMSSend.sendSMScsResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ObdeRen.SMSSend.sendSMScsResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://webservice.moursel.com/")>  _
    Partial Public Class sendSMScsResponseBody
        
        ''' <summary>
        ''' The send outcome is a single string, returned unchanged by sendSMScs; nothing in this
        ''' proxy interprets it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public sendSMScsResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class govRequest
        
        ''' <summary>
        ''' govRequestBody has no data members, so this serializes as an empty gov element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="gov", [Namespace]:="http://webservice.moursel.com/", Order:=0)>  _
        Public Body As ObdeRen.SMSSend.govRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ObdeRen.SMSSend.govRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://webservice.moursel.com/")>  _
    Partial Public Class govRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class govResponse
        
        ''' <summary>
        ''' Filled from a govResponse element; its govResult is the call's only output.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="govResponse", [Namespace]:="http://webservice.moursel.com/", Order:=0)>  _
        Public Body As ObdeRen.SMSSend.govResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ObdeRen.SMSSend.govResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://webservice.moursel.com/")>  _
    Partial Public Class govResponseBody
        
        ''' <summary>
        ''' A reply without govResult leaves this Nothing, which gov then returns.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public govResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The operations that the add-in does not call: only what the contract needs.
    ''' </summary>
    Public Class getBalanceDecimalRequest : End Class
    Public Class getBalanceDecimalResponse : End Class
    Public Class sendSMSRequest : End Class
    Public Class sendSMSResponse : End Class
    Public Class sendSMS2Request : End Class
    Public Class sendSMS2Response : End Class
    Public Class isAliveRequest : End Class
    Public Class isAliveResponse : End Class
    Public Class GetUnitPriceRequest : End Class
    Public Class GetUnitPriceResponse : End Class
    Public Class CreateSubUserRequest : End Class
    Public Class CreateSubUserResponse : End Class
    Public Class getAllSubUsersRequest : End Class
    Public Class getAllSubUsersResponse : End Class
    Public Class getSubUserDetailsRequest : End Class
    Public Class getSubUserDetailsResponse : End Class
    Public Class RefillSubUSerBalanceRequest : End Class
    Public Class RefillSubUSerBalanceResponse : End Class
    Public Class getBatchesRequest : End Class
    Public Class getBatchesResponse : End Class
    Public Class getDeliveryReportRequest : End Class
    Public Class getDeliveryReportResponse : End Class
    Public Class updateBatchDateRequest : End Class
    Public Class updateBatchDateResponse : End Class
    Public Class deletePendingBatchRequest : End Class
    Public Class deletePendingBatchResponse : End Class
    
    ''' <summary>
    ''' The parameterless constructor reads the endpoint for the contract SMSSend.ServiceSoap from
    ''' the application configuration.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of ObdeRen.SMSSend.ServiceSoap)
        
        ''' <summary>
        ''' ClientBase's parameterless constructor throws InvalidOperationException when the
        ''' configuration holds no endpoint for the contract or more than one; the channel itself
        ''' opens on the first call through Channel.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Each method here follows one pattern: build the request and its body, copy the arguments
        ''' into the body fields, send it synchronously through Channel and return the single result
        ''' field. Faults and communication errors from the call reach the caller as exceptions,
        ''' since nothing here catches them.
        ''' </summary>
        Public Function ClientLogIn(ByVal userName As String, ByVal password As String) As ObdeRen.SMSSend.ArrayOfString
            Dim inValue As ObdeRen.SMSSend.ClientLogInRequest = New ObdeRen.SMSSend.ClientLogInRequest()
            inValue.Body = New ObdeRen.SMSSend.ClientLogInRequestBody()
            inValue.Body.userName = userName
            inValue.Body.password = password
            ' Blocks the calling thread until the reply arrives or the binding's send timeout
            ' passes, which raises a TimeoutException.
            Dim retVal As ObdeRen.SMSSend.ClientLogInResponse = MyBase.Channel.ClientLogIn(inValue)
            Return retVal.Body.ClientLogInResult
        End Function
        
        ''' <summary>
        ''' Same pattern as ClientLogIn with logId as the only argument; a Nothing logId is sent as
        ''' an absent element, not rejected.
        ''' </summary>
        Public Function getSenderID(ByVal logId As String) As ObdeRen.SMSSend.ArrayOfString
            Dim inValue As ObdeRen.SMSSend.getSenderIDRequest = New ObdeRen.SMSSend.getSenderIDRequest()
            inValue.Body = New ObdeRen.SMSSend.getSenderIDRequestBody()
            inValue.Body.logId = logId
            Dim retVal As ObdeRen.SMSSend.getSenderIDResponse = MyBase.Channel.getSenderID(inValue)
            Return retVal.Body.getSenderIDResult
        End Function
        
        Public Function getBalance(ByVal logId As String) As String
            Dim inValue As ObdeRen.SMSSend.getBalanceRequest = New ObdeRen.SMSSend.getBalanceRequest()
            inValue.Body = New ObdeRen.SMSSend.getBalanceRequestBody()
            inValue.Body.logId = logId
            Dim retVal As ObdeRen.SMSSend.getBalanceResponse = MyBase.Channel.getBalance(inValue)
            Return retVal.Body.getBalanceResult
        End Function
        
        ''' <summary>
        ''' The eight arguments map one to one onto the body fields of the same names; the three
        ''' Integer values are always sent, while any of the five strings that is Nothing is left
        ''' out of the message.
        ''' </summary>
        Public Function sendSMScs(ByVal logId As String, ByVal text As String, ByVal receivers As String, ByVal msgType As Integer, ByVal senderId As String, ByVal dateToSend As String, ByVal mode As Integer, ByVal last As Integer) As String
            Dim inValue As ObdeRen.SMSSend.sendSMScsRequest = New ObdeRen.SMSSend.sendSMScsRequest()
            inValue.Body = New ObdeRen.SMSSend.sendSMScsRequestBody()
            inValue.Body.logId = logId
            inValue.Body.text = text
            inValue.Body.receivers = receivers
            inValue.Body.msgType = msgType
            inValue.Body.senderId = senderId
            inValue.Body.dateToSend = dateToSend
            inValue.Body.mode = mode
            inValue.Body.last = last
            Dim retVal As ObdeRen.SMSSend.sendSMScsResponse = MyBase.Channel.sendSMScs(inValue)
            Return retVal.Body.sendSMScsResult
        End Function
        
        ''' <summary>
        ''' Takes no input: the request carries an empty gov element and the result string is
        ''' returned unchanged.
        ''' </summary>
        Public Function gov() As String
            Dim inValue As ObdeRen.SMSSend.govRequest = New ObdeRen.SMSSend.govRequest()
            inValue.Body = New ObdeRen.SMSSend.govRequestBody()
            Dim retVal As ObdeRen.SMSSend.govResponse = MyBase.Channel.gov(inValue)
            Return retVal.Body.govResult
        End Function
        
    End Class
End Namespace
