' Declares a SOAP service contract for Windows Communication Foundation. Each method is one remote
' operation that takes a single request object and returns a single response object. A channel or
' proxy built on this interface turns each call into a SOAP message carrying that method's Action
' string, then reads the reply into the matching response type. The interface keeps no state and
' requires no call order. Option Strict Off allows late binding and implicit narrowing conversions
' in this file.
Option Strict Off
Option Explicit On


Namespace SMSSend
    
    ''' <summary>
    ''' ConfigurationName must equal the contract name on an endpoint in the application
    ''' configuration, or no endpoint can be found for this interface. Namespace sets the XML
    ''' namespace of the contract's messages, which must agree with the service's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://webservice.moursel.com/", ConfigurationName:="SMSSend.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        ''' <summary>
        ''' Every operation here has an explicit Action, so the wire action comes from that string
        ''' rather than the method name. Renaming a method keeps it compatible with the service,
        ''' while editing an Action breaks it. ReplyAction "*" leaves the reply's action
        ''' unconstrained.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/ClientLogIn", ReplyAction:="*")>  _
        Function ClientLogIn(ByVal request As ObdeRen.SMSSend.ClientLogInRequest) As ObdeRen.SMSSend.ClientLogInResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/getSenderID", ReplyAction:="*")>  _
        Function getSenderID(ByVal request As ObdeRen.SMSSend.getSenderIDRequest) As ObdeRen.SMSSend.getSenderIDResponse
        
        ''' <summary>
        ''' getBalance and getBalanceDecimal are separate operations with their own Actions and
        ''' their own request and response types, so changing one does not affect the other.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/getBalance", ReplyAction:="*")>  _
        Function getBalance(ByVal request As ObdeRen.SMSSend.getBalanceRequest) As ObdeRen.SMSSend.getBalanceResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/getBalanceDecimal", ReplyAction:="*")>  _
        Function getBalanceDecimal(ByVal request As ObdeRen.SMSSend.getBalanceDecimalRequest) As ObdeRen.SMSSend.getBalanceDecimalResponse
        
        ''' <summary>
        ''' sendSMS, sendSMS2 and sendSMScs are dispatched only by their distinct Action strings.
        ''' Their parameter shapes live in their own request types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/sendSMS", ReplyAction:="*")>  _
        Function sendSMS(ByVal request As ObdeRen.SMSSend.sendSMSRequest) As ObdeRen.SMSSend.sendSMSResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/sendSMS2", ReplyAction:="*")>  _
        Function sendSMS2(ByVal request As ObdeRen.SMSSend.sendSMS2Request) As ObdeRen.SMSSend.sendSMS2Response
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/isAlive", ReplyAction:="*")>  _
        Function isAlive(ByVal request As ObdeRen.SMSSend.isAliveRequest) As ObdeRen.SMSSend.isAliveResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/GetUnitPrice", ReplyAction:="*")>  _
        Function GetUnitPrice(ByVal request As ObdeRen.SMSSend.GetUnitPriceRequest) As ObdeRen.SMSSend.GetUnitPriceResponse
        
        ''' <summary>
        ''' CreateSubUser, getAllSubUsers, getSubUserDetails and RefillSubUSerBalance form a group
        ''' of sub-user operations. Their Action strings must keep the exact casing shown, such as
        ''' "RefillSubUSerBalance".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/CreateSubUser", ReplyAction:="*")>  _
        Function CreateSubUser(ByVal request As ObdeRen.SMSSend.CreateSubUserRequest) As ObdeRen.SMSSend.CreateSubUserResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/getAllSubUsers", ReplyAction:="*")>  _
        Function getAllSubUsers(ByVal request As ObdeRen.SMSSend.getAllSubUsersRequest) As ObdeRen.SMSSend.getAllSubUsersResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/getSubUserDetails", ReplyAction:="*")>  _
        Function getSubUserDetails(ByVal request As ObdeRen.SMSSend.getSubUserDetailsRequest) As ObdeRen.SMSSend.getSubUserDetailsResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/RefillSubUSerBalance", ReplyAction:="*")>  _
        Function RefillSubUSerBalance(ByVal request As ObdeRen.SMSSend.RefillSubUSerBalanceRequest) As ObdeRen.SMSSend.RefillSubUSerBalanceResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/sendSMScs", ReplyAction:="*")>  _
        Function sendSMScs(ByVal request As ObdeRen.SMSSend.sendSMScsRequest) As ObdeRen.SMSSend.sendSMScsResponse
        
        ''' <summary>
        ''' getBatches, getDeliveryReport, updateBatchDate and deletePendingBatch each wrap their
        ''' arguments in a request object. This lets fields be added to a request type without
        ''' changing the method signature here.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/getBatches", ReplyAction:="*")>  _
        Function getBatches(ByVal request As ObdeRen.SMSSend.getBatchesRequest) As ObdeRen.SMSSend.getBatchesResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/getDeliveryReport", ReplyAction:="*")>  _
        Function getDeliveryReport(ByVal request As ObdeRen.SMSSend.getDeliveryReportRequest) As ObdeRen.SMSSend.getDeliveryReportResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/updateBatchDate", ReplyAction:="*")>  _
        Function updateBatchDate(ByVal request As ObdeRen.SMSSend.updateBatchDateRequest) As ObdeRen.SMSSend.updateBatchDateResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/deletePendingBatch", ReplyAction:="*")>  _
        Function deletePendingBatch(ByVal request As ObdeRen.SMSSend.deletePendingBatchRequest) As ObdeRen.SMSSend.deletePendingBatchResponse
        
        ''' <summary>
        ''' The Action for gov follows the same pattern as the other operations, namespace plus
        ''' method name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.moursel.com/gov", ReplyAction:="*")>  _
        Function gov(ByVal request As ObdeRen.SMSSend.govRequest) As ObdeRen.SMSSend.govResponse
    End Interface
    
End Namespace
