Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Xml.Serialization


''' <summary>
''' Because the message is wrapped, every body member is written inside a single GetRoadLog element
''' in the service namespace. The members appear in Order 0 to 5, not in the order they are
''' declared.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetRoadLog", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class GetRoadLogRequest
    
    ''' <summary>
    ''' The field is an Integer with no IsNullable setting, so it is always sent. It goes as 0 when
    ''' it is never assigned.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0)>  _
    Public AdminUnitLicenseID As Integer
    
    ''' <summary>
    ''' Because IsNullable is true, a string left as Nothing is written as an element marked nil
    ''' instead of being omitted.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=1),  _
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public userID As String
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=2),  _
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public password As String
    
    ''' <summary>
    ''' The element names come from the field names, so renaming any body field changes the name
    ''' sent to the service. The three filters take Orders 3 to 5.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=3),  _
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public groupFilter As String
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=4),  _
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public distFilter As String
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=5),  _
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public ffcFilter As String
    
    ''' <summary>
    ''' This constructor leaves AdminUnitLicenseID at 0 and every string at Nothing, so the message
    ''' can be built empty and filled field by field.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Each parameter shares its field's name, so Me. is what separates the field being assigned
    ''' from the argument.
    ''' </summary>
    Public Sub New(ByVal AdminUnitLicenseID As Integer, ByVal userID As String, ByVal password As String, ByVal groupFilter As String, ByVal distFilter As String, ByVal ffcFilter As String)
        MyBase.New
        Me.AdminUnitLicenseID = AdminUnitLicenseID
        Me.userID = userID
        Me.password = password
        Me.groupFilter = groupFilter
        Me.distFilter = distFilter
        Me.ffcFilter = ffcFilter
    End Sub
End Class

''' <summary>
''' The reply wraps a single DataSet inside a GetRoadLogResponse element. A nil element leaves
''' GetRoadLogResult as Nothing.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetRoadLogResponse", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class GetRoadLogResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0),  _
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public GetRoadLogResult As System.Data.DataSet
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GetRoadLogResult As System.Data.DataSet)
        MyBase.New
        Me.GetRoadLogResult = GetRoadLogResult
    End Sub
End Class

''' <summary>
''' This request has the same first three members and Orders as GetRoadLogRequest, but it carries no
''' filters.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetReferencePoints", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class GetReferencePointsRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0)>  _
    Public AdminUnitLicenseID As Integer
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=1),  _
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public userID As String
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=2),  _
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public password As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal AdminUnitLicenseID As Integer, ByVal userID As String, ByVal password As String)
        MyBase.New
        Me.AdminUnitLicenseID = AdminUnitLicenseID
        Me.userID = userID
        Me.password = password
    End Sub
End Class

''' <summary>
''' The returned DataSet arrives in a GetReferencePointsResponse wrapper. Callers must allow for it
''' being Nothing, because the element is nullable.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetReferencePointsResponse", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class GetReferencePointsResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0),  _
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public GetReferencePointsResult As System.Data.DataSet
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GetReferencePointsResult As System.Data.DataSet)
        MyBase.New
        Me.GetReferencePointsResult = GetReferencePointsResult
    End Sub
End Class

''' <summary>
''' This request sends only the license ID and credentials, inside a GetLastPSC wrapper. Its
''' response type is not declared here.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetLastPSC", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class GetLastPSCRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0)>  _
    Public AdminUnitLicenseID As Integer
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=1),  _
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public userID As String
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=2),  _
     System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public password As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal AdminUnitLicenseID As Integer, ByVal userID As String, ByVal password As String)
        MyBase.New
        Me.AdminUnitLicenseID = AdminUnitLicenseID
        Me.userID = userID
        Me.password = password
    End Sub
End Class
