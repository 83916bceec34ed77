' Declares a WCF service contract whose six operations each exchange one request message for one
' response message. Each operation sets explicit SOAP Action and ReplyAction URIs and uses
' XmlSerializer formatting. Client code calls these methods through a proxy or channel built
' against this interface.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization
Imports System.ServiceModel


''' <summary>
''' The ConfigurationName is the name an endpoint's contract setting in configuration must match.
''' The Namespace is the contract's XML namespace, which every Action URI below begins with.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.ServiceContractAttribute(Namespace:="http://VisRateService", ConfigurationName:="IVisRateService")>  _
Public Interface IVisRateService
    
    ''' <summary>
    ''' The Action and ReplyAction are set explicitly, so renaming the method alone leaves the wire
    ''' contract unchanged. The service must dispatch on these same URIs.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://VisRateService/IVisRateService/GetRoadLog", ReplyAction:="http://VisRateService/IVisRateService/GetRoadLogResponse"),  _
     System.ServiceModel.XmlSerializerFormatAttribute()>  _
    Function GetRoadLog(ByVal request As VisRate.NET.GetRoadLogRequest) As VisRate.NET.GetRoadLogResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://VisRateService/IVisRateService/GetReferencePoints", ReplyAction:="http://VisRateService/IVisRateService/GetReferencePointsResponse"),  _
     System.ServiceModel.XmlSerializerFormatAttribute()>  _
    Function GetReferencePoints(ByVal request As VisRate.NET.GetReferencePointsRequest) As VisRate.NET.GetReferencePointsResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://VisRateService/IVisRateService/GetLastPSC", ReplyAction:="http://VisRateService/IVisRateService/GetLastPSCResponse"),  _
     System.ServiceModel.XmlSerializerFormatAttribute()>  _
    Function GetLastPSC(ByVal request As VisRate.NET.GetLastPSCRequest) As VisRate.NET.GetLastPSCResponse
    
    ''' <summary>
    ''' XmlSerializerFormat means the request and response classes are serialized by XmlSerializer.
    ''' Their public members and Xml attributes therefore define the message shape.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://VisRateService/IVisRateService/UploadSurfaceCondition", ReplyAction:="http://VisRateService/IVisRateService/UploadSurfaceConditionResponse"),  _
     System.ServiceModel.XmlSerializerFormatAttribute()>  _
    Function UploadSurfaceCondition(ByVal request As VisRate.NET.UploadSurfaceConditionRequest) As VisRate.NET.UploadSurfaceConditionResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://VisRateService/IVisRateService/ValidateUser", ReplyAction:="http://VisRateService/IVisRateService/ValidateUserResponse"),  _
     System.ServiceModel.XmlSerializerFormatAttribute()>  _
    Function ValidateUser(ByVal request As VisRate.NET.ValidateUserRequest) As VisRate.NET.ValidateUserResponse
    
    ''' <summary>
    ''' Like the others, this takes and returns a wrapper message object rather than bare
    ''' parameters.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://VisRateService/IVisRateService/GetDownloadFilters", ReplyAction:="http://VisRateService/IVisRateService/GetDownloadFiltersResponse"),  _
     System.ServiceModel.XmlSerializerFormatAttribute()>  _
    Function GetDownloadFilters(ByVal request As VisRate.NET.GetDownloadFiltersRequest) As VisRate.NET.GetDownloadFiltersResponse
    
End Interface
