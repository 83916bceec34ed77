' Client-side proxy for a SOAP service reached through WCF: message classes wrap each operation's
' parameters and its single result, and VisRateServiceClient sends them over the channel that
' ClientBase manages. Each operation has two public overloads. The message overload passes its
' object straight to the channel. The parameter overload builds the request, calls the message
' overload through the interface, and returns the unwrapped result field. The client holds one
' channel for its lifetime, created and opened on first use, so callers construct it from
' configuration or an explicit binding, make calls, then close or abort it.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Xml.Serialization


''' <summary>
''' The wrapper name and namespace name the element that encloses the body, so they must match what
''' the service writes for its GetLastPSC reply or the result will not be read into this class.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetLastPSCResponse", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class GetLastPSCResponse
    
    ''' <summary>
    ''' IsNullable lets a Nothing DataSet travel as an explicit nil element. Order 0 makes it the
    ''' first and only child of the wrapper.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0), System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public GetLastPSCResult As System.Data.DataSet
    
    ''' <summary>
    ''' The serializer needs this parameterless constructor to create the object before it fills the
    ''' public fields from the reply.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Stores the given DataSet reference directly in the body field.
    ''' </summary>
    Public Sub New(ByVal GetLastPSCResult As System.Data.DataSet)
        MyBase.New
        Me.GetLastPSCResult = GetLastPSCResult
    End Sub
End Class

''' <summary>
''' Plain data type carried by XmlSerializer in the service library's datacontract namespace. The
''' Order values fix the element sequence: ErrorMessage, ID, IsPreProcessingError,
''' PreProcessingErrorMessage. A reply whose elements come in another order will not bind.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("svcutil", "3.0.4506.648"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.datacontract.org/2004/07/VisRateServiceLibrary")>  _
Public Class ProcessingErrors
    Inherits Object
    
    Private errorMessageField As String
    
    Private idField As Integer
    
    ''' <summary>
    ''' Follows XmlSerializer's Specified pattern for the value-type ID. When writing, ID is emitted
    ''' only while this is True. When reading, it is set True only if the element was present, so ID
    ''' = 0 with this False means the service sent no ID.
    ''' </summary>
    Private idFieldSpecified As Boolean
    
    Private isPreProcessingErrorField As Boolean
    
    ''' <summary>
    ''' Same Specified pairing for IsPreProcessingError, which separates an explicit False from an
    ''' absent element.
    ''' </summary>
    Private isPreProcessingErrorFieldSpecified As Boolean
    
    Private preProcessingErrorMessageField As String
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=0)>  _
    Public Property ErrorMessage() As String
        Get
            Return Me.errorMessageField
        End Get
        Set
            Me.errorMessageField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. Setting ID alone does not set this, so set
    ''' IDSpecified = True as well when building an instance to send.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property IDSpecified() As Boolean
        Get
            Return Me.idFieldSpecified
        End Get
        Set
            Me.idFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property IsPreProcessingError() As Boolean
        Get
            Return Me.isPreProcessingErrorField
        End Get
        Set
            Me.isPreProcessingErrorField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Companion flag for IsPreProcessingError, with the same read and write rules as IDSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property IsPreProcessingErrorSpecified() As Boolean
        Get
            Return Me.isPreProcessingErrorFieldSpecified
        End Get
        Set
            Me.isPreProcessingErrorFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Nullable string, so Nothing is written as nil rather than dropped. Order 3 places it last.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
    Public Property PreProcessingErrorMessage() As String
        Get
            Return Me.preProcessingErrorMessageField
        End Get
        Set
            Me.preProcessingErrorMessageField = value
        End Set
    End Property
End Class

''' <summary>
''' Request wrapper named UploadSurfaceCondition. The body carries the license number, credentials
''' and ratings table in Order 0 to 3, and the service reads them in that sequence.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="UploadSurfaceCondition", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class UploadSurfaceConditionRequest
    
    ''' <summary>
    ''' Integer body member with no nullability, so 0 is sent when the caller leaves it unset.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0)>  _
    Public adminUnitLicenseID As Integer
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=1), System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public userID As String
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=2), System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public password As String
    
    ''' <summary>
    ''' A DataTable serializes itself with its schema. Its TableName must be non-empty, or
    ''' serialization throws before the message is sent.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=3), System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public ratings As System.Data.DataTable
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Copies each argument into the matching body field. The table is stored by reference, so
    ''' later edits by the caller before sending are included.
    ''' </summary>
    Public Sub New(ByVal adminUnitLicenseID As Integer, ByVal userID As String, ByVal password As String, ByVal ratings As System.Data.DataTable)
        MyBase.New
        Me.adminUnitLicenseID = adminUnitLicenseID
        Me.userID = userID
        Me.password = password
        Me.ratings = ratings
    End Sub
End Class

''' <summary>
''' Response wrapper whose only body member is the array of processing errors.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="UploadSurfaceConditionResponse", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class UploadSurfaceConditionResponse
    
    ''' <summary>
    ''' XmlArray writes an outer element holding one item per ProcessingErrors, and IsNullable keeps
    ''' a Nothing array distinct from an empty one. The items take the library namespace, so they
    ''' must match the service's item namespace to be read.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0), System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true),  _
     System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://schemas.datacontract.org/2004/07/VisRateServiceLibrary")>  _
    Public UploadSurfaceConditionResult() As ProcessingErrors
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal UploadSurfaceConditionResult() As ProcessingErrors)
        MyBase.New
        Me.UploadSurfaceConditionResult = UploadSurfaceConditionResult
    End Sub
End Class

''' <summary>
''' Request wrapper for ValidateUser. It has the same three members as the download-filter request
''' and differs from it only in wrapper name.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="ValidateUser", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class ValidateUserRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0)>  _
    Public AdminUnitLicenseID As Integer
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=1), System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public userID As String
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=2), System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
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

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="ValidateUserResponse", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class ValidateUserResponse
    
    ''' <summary>
    ''' Boolean, so it has no nullable form.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0)>  _
    Public ValidateUserResult As Boolean
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal ValidateUserResult As Boolean)
        MyBase.New
        Me.ValidateUserResult = ValidateUserResult
    End Sub
End Class

''' <summary>
''' Request for GetDownloadFilters, carrying the same license number and credentials as
''' ValidateUserRequest.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetDownloadFilters", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class GetDownloadFiltersRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0)>  _
    Public AdminUnitLicenseID As Integer
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=1), System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public userID As String
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=2), System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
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

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetDownloadFiltersResponse", WrapperNamespace:="http://VisRateService", IsWrapped:=true)>  _
Public Class GetDownloadFiltersResponse
    
    ''' <summary>
    ''' The filter data returns as a DataSet, nullable like the other DataSet results.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://VisRateService", Order:=0), System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public GetDownloadFiltersResult As System.Data.DataSet
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GetDownloadFiltersResult As System.Data.DataSet)
        MyBase.New
        Me.GetDownloadFiltersResult = GetDownloadFiltersResult
    End Sub
End Class

''' <summary>
''' Typed client. ClientBase owns the channel factory and the channel, and an instance is not meant
''' to be reused after it is closed or faulted.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
Public Class VisRateServiceClient
    Inherits System.ServiceModel.ClientBase(Of IVisRateService)
    Implements IVisRateService
    
    ''' <summary>
    ''' Uses the one client endpoint in configuration for IVisRateService. If none or more than one
    ''' is configured, construction throws.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Picks a named endpoint element from configuration.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub
    
    ''' <summary>
    ''' Keeps the named endpoint's binding and behaviours but sends to the given address string
    ''' instead of the configured one.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Needs no configuration, because the binding and address come entirely from the caller.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' EditorBrowsable Advanced hides this message overload from IntelliSense, so the parameter
    ''' overload is the usual entry point.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function GetRoadLog(ByVal request As GetRoadLogRequest) As GetRoadLogResponse Implements IVisRateService.GetRoadLog
        ' The first access to Channel creates and opens the channel, so the first call in the
        ' client's life can fail on connection as well as on the operation.
        Return MyBase.Channel.GetRoadLog(request)
    End Function
    
    ''' <summary>
    ''' Copies the license number, credentials and three filter strings into a GetRoadLogRequest. It
    ''' then sends the request and returns only the DataSet from the reply.
    ''' </summary>
    Public Function GetRoadLog(ByVal AdminUnitLicenseID As Integer, ByVal userID As String, ByVal password As String, ByVal groupFilter As String, ByVal distFilter As String, ByVal ffcFilter As String) As System.Data.DataSet
        Dim inValue As GetRoadLogRequest = New GetRoadLogRequest()
        inValue.AdminUnitLicenseID = AdminUnitLicenseID
        inValue.userID = userID
        inValue.password = password
        inValue.groupFilter = groupFilter
        inValue.distFilter = distFilter
        inValue.ffcFilter = ffcFilter
        ' The cast to IVisRateService routes the call to the Implements method above, which is the
        ' one that reaches the channel.
        Dim retVal As GetRoadLogResponse = CType(Me,IVisRateService).GetRoadLog(inValue)
        Return retVal.GetRoadLogResult
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function GetReferencePoints(ByVal request As GetReferencePointsRequest) As GetReferencePointsResponse Implements IVisRateService.GetReferencePoints
        Return MyBase.Channel.GetReferencePoints(request)
    End Function
    
    ''' <summary>
    ''' Same build, send and unwrap sequence, with only the license number and credentials as input.
    ''' </summary>
    Public Function GetReferencePoints(ByVal AdminUnitLicenseID As Integer, ByVal userID As String, ByVal password As String) As System.Data.DataSet
        Dim inValue As GetReferencePointsRequest = New GetReferencePointsRequest()
        inValue.AdminUnitLicenseID = AdminUnitLicenseID
        inValue.userID = userID
        inValue.password = password
        Dim retVal As GetReferencePointsResponse = CType(Me,IVisRateService).GetReferencePoints(inValue)
        Return retVal.GetReferencePointsResult
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function GetLastPSC(ByVal request As GetLastPSCRequest) As GetLastPSCResponse Implements IVisRateService.GetLastPSC
        ' Passes the request through unchanged and returns the wrapped reply.
        Return MyBase.Channel.GetLastPSC(request)
    End Function
    
    ''' <summary>
    ''' Returns the DataSet from the GetLastPSCResult field, which may be Nothing.
    ''' </summary>
    Public Function GetLastPSC(ByVal AdminUnitLicenseID As Integer, ByVal userID As String, ByVal password As String) As System.Data.DataSet
        Dim inValue As GetLastPSCRequest = New GetLastPSCRequest()
        inValue.AdminUnitLicenseID = AdminUnitLicenseID
        inValue.userID = userID
        inValue.password = password
        Dim retVal As GetLastPSCResponse = CType(Me,IVisRateService).GetLastPSC(inValue)
        Return retVal.GetLastPSCResult
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function UploadSurfaceCondition(ByVal request As UploadSurfaceConditionRequest) As UploadSurfaceConditionResponse Implements IVisRateService.UploadSurfaceCondition
        ' Message-level upload. The DataTable inside the request is serialized when this call
        ' runs.
        Return MyBase.Channel.UploadSurfaceCondition(request)
    End Function
    
    ''' <summary>
    ''' Returns the processing-error array exactly as received. This can be Nothing, empty, or one
    ''' entry per reported problem, so callers must test for Nothing before reading Length.
    ''' </summary>
    Public Function UploadSurfaceCondition(ByVal adminUnitLicenseID As Integer, ByVal userID As String, ByVal password As String, ByVal ratings As System.Data.DataTable) As ProcessingErrors()
        Dim inValue As UploadSurfaceConditionRequest = New UploadSurfaceConditionRequest()
        inValue.adminUnitLicenseID = adminUnitLicenseID
        inValue.userID = userID
        inValue.password = password
        inValue.ratings = ratings
        ' Going through the interface keeps the one channel call in the message overload.
        Dim retVal As UploadSurfaceConditionResponse = CType(Me,IVisRateService).UploadSurfaceCondition(inValue)
        Return retVal.UploadSurfaceConditionResult
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function ValidateUser(ByVal request As ValidateUserRequest) As ValidateUserResponse Implements IVisRateService.ValidateUser
        ' Sends the credentials and returns the Boolean reply wrapped in its message.
        Return MyBase.Channel.ValidateUser(request)
    End Function
    
    ''' <summary>
    ''' Returns only ValidateUserResult. A False reply and a call that fails differ: failure
    ''' surfaces as an exception, never as False.
    ''' </summary>
    Public Function ValidateUser(ByVal AdminUnitLicenseID As Integer, ByVal userID As String, ByVal password As String) As Boolean
        Dim inValue As ValidateUserRequest = New ValidateUserRequest()
        inValue.AdminUnitLicenseID = AdminUnitLicenseID
        inValue.userID = userID
        inValue.password = password
        Dim retVal As ValidateUserResponse = CType(Me,IVisRateService).ValidateUser(inValue)
        Return retVal.ValidateUserResult
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function GetDownloadFilters(ByVal request As GetDownloadFiltersRequest) As GetDownloadFiltersResponse Implements IVisRateService.GetDownloadFilters
        ' Forwards to the channel like the other message overloads.
        Return MyBase.Channel.GetDownloadFilters(request)
    End Function
    
    ''' <summary>
    ''' Builds a GetDownloadFiltersRequest from the three inputs and returns the DataSet from the
    ''' reply.
    ''' </summary>
    Public Function GetDownloadFilters(ByVal AdminUnitLicenseID As Integer, ByVal userID As String, ByVal password As String) As System.Data.DataSet
        Dim inValue As GetDownloadFiltersRequest = New GetDownloadFiltersRequest()
        inValue.AdminUnitLicenseID = AdminUnitLicenseID
        inValue.userID = userID
        inValue.password = password
        Dim retVal As GetDownloadFiltersResponse = CType(Me,IVisRateService).GetDownloadFilters(inValue)
        Return retVal.GetDownloadFiltersResult
    End Function
End Class
