' Defines the XML message types for a template web service and the event-argument wrappers that
' report its asynchronous calls. Every request class inherits ServiceRequest, so each call carries
' one ClientAppInfoHeader. The XmlInclude list on ServiceRequest lets XmlSerializer write and read
' those derived types wherever the base type is declared. Reply classes carry one
' TemplateInformation, an array of them, or no fields at all. Each CompletedEventArgs class keeps
' the raw results array of one call, and its Result property first rethrows a stored error or
' cancellation, then casts element zero to that call's reply type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace TemplateProxy
    
    ''' <summary>
    ''' Carries the details of a database error as XML in the service's namespace. XmlSerializer
    ''' writes public fields in declaration order, so moving a field here changes the element order
    ''' on the wire. Any field whose value equals its DefaultValue attribute is left out of the
    ''' output. A reader that finds such an element missing keeps the field initializer, and each
    ''' initializer here matches its attribute, so an omitted field and a default field read back
    ''' the same.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class SQLErrorInfo
        
        ''' <summary>
        ''' There is no DefaultValue on this field: a Nothing string is omitted from the output and
        ''' reads back as Nothing when the element is absent.
        ''' </summary>
        Public ErrorMessage As String
        
        ''' <summary>
        ''' Example: ErrorNumber = 0 produces no ErrorNumber element, while ErrorNumber = 5 is
        ''' written as an element with text 5. On reading, a missing element leaves the 0 from the
        ''' initializer.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute(0)>  _
        Public ErrorNumber As Integer = 0
        
        ''' <summary>
        ''' Follows the same omission rule as ErrorNumber, so a receiver cannot tell an explicit
        ''' Severity of 0 from an absent element.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute(0)>  _
        Public Severity As Integer = 0
        
        ''' <summary>
        ''' If this DefaultValue and the initializer ever differed, a fresh instance would write an
        ''' explicit element. A deserialized instance without the element would then take the
        ''' initializer, not the attribute value.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute(0)>  _
        Public State As Integer = 0
        
        ''' <summary>
        ''' Procedure and ReThrowingProcedure are plain strings with no default, so each appears in
        ''' the XML only when it is set to a non-Nothing value. The two are independent here;
        ''' neither requires the other.
        ''' </summary>
        Public Procedure As String
        
        ''' <summary>
        ''' A LineNumber of 0 is omitted in the same way as the other zero-default integers.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute(0)>  _
        Public LineNumber As Integer = 0
        
        Public ReThrowingProcedure As String
        
        ''' <summary>
        ''' Both Boolean flags default to False, so only a True value produces an element. A reply
        ''' with no flag elements deserializes with both flags False.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute(false)>  _
        Public IsConcurrencyError As Boolean = false
        
        <System.ComponentModel.DefaultValueAttribute(false)>  _
        Public IsRecordSecurityPermissionError As Boolean = false
        
        ''' <summary>
        ''' Instance uses the same zero-omission rule as the other integer fields.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute(0)>  _
        Public Instance As Integer = 0
        
        ''' <summary>
        ''' Unlike the other members, this field is written as an XML attribute on the SQLErrorInfo
        ''' element rather than as a child element. It still follows the DefaultValue rule, so the
        ''' attribute appears only when it is True. Turning it into an element would change the wire
        ''' format that readers expect.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute(false)>  _
        Public WasRethrownByStandardHandler As Boolean = false
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class UpdateTemplateReply
        
        '''<remarks/>
        Public Information As TemplateInformation
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class TemplateInformation
        
        '''<remarks/>
        Public Id As System.Guid
        
        '''<remarks/>
        Public Name As String
        
        '''<remarks/>
        Public PreviewUrl As String
        
        '''<remarks/>
        Public CaptchaPolicy As CaptchaPolicy
        
        '''<remarks/>
        Public PreviewCaptchaPolicy As CaptchaPolicy
        
        '''<remarks/>
        Public [ReadOnly] As Boolean
        
        '''<remarks/>
        Public Version As Byte
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class RenameTemplateReply
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class PublishTemplateReply
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class GetTemplateInformationListReply
        
        '''<remarks/>
        Public InformationList() As TemplateInformation
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class GetTemplateInformationReply
        
        '''<remarks/>
        Public Information As TemplateInformation
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class DeleteTemplateReply
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class CreateTemplateReply
        
        '''<remarks/>
        Public Information As TemplateInformation
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class TemplateImage
        
        '''<remarks/>
        Public Url As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Data() As Byte
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class ClientAppInfoHeader
        
        '''<remarks/>
        Public ClientAppLicenseID As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public REDatabaseToUse As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute("Eltelix Enterprise")>  _
        Public ClientAppName As String = "Eltelix Enterprise"
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public SessionKey As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public TimeOutSeconds As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public RunAsUserName As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public RunAsUserID As System.Guid
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute("en-US"),  _
         System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public ClientUICulture As String = "en-US"
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute("en-US"),  _
         System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public ClientCulture As String = "en-US"
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute("Eastern Standard Time")>  _
        Public TimeZone As String = "Eastern Standard Time"
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UpdateTemplateRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CreateTemplateRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RenameTemplateRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetTemplateInformationRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DeleteTemplateRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetTemplateInformationListRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PublishTemplateRequest))>  _
    Public Class ServiceRequest
        
        '''<remarks/>
        Public ClientAppInfo As ClientAppInfoHeader
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class UpdateTemplateRequest
        Inherits ServiceRequest
        
        '''<remarks/>
        Public Id As System.Guid
        
        '''<remarks/>
        Public Html As String
        
        '''<remarks/>
        Public Css As String
        
        '''<remarks/>
        Public Images() As TemplateImage
        
        '''<remarks/>
        Public CaptchaPolicy As CaptchaPolicy
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Version As System.Nullable(Of Byte)
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class RenameTemplateRequest
        Inherits ServiceRequest
        
        '''<remarks/>
        Public Id As System.Guid
        
        '''<remarks/>
        Public Name As String
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class PublishTemplateRequest
        Inherits ServiceRequest
        
        '''<remarks/>
        Public Id As System.Guid
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class GetTemplateInformationListRequest
        Inherits ServiceRequest
        
        '''<remarks/>
        Public UseCaptcha As Boolean
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class GetTemplateInformationRequest
        Inherits ServiceRequest
        
        '''<remarks/>
        Public Id As System.Guid
        
        '''<remarks/>
        Public UseCaptcha As Boolean
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class DeleteTemplateRequest
        Inherits ServiceRequest
        
        '''<remarks/>
        Public Id As System.Guid
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class CreateTemplateRequest
        Inherits ServiceRequest
        
        '''<remarks/>
        Public Id As System.Guid
        
        '''<remarks/>
        Public Html As String
        
        '''<remarks/>
        Public Css As String
        
        '''<remarks/>
        Public Images() As TemplateImage
        
        '''<remarks/>
        Public Name As String
        
        '''<remarks/>
        Public CaptchaPolicy As CaptchaPolicy
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Version As System.Nullable(Of Byte)
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateTemplateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the return values of the finished call exactly as the constructor received them.
        ''' Only element 0 is ever read, and only by Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly. The base constructor records exception,
        ''' cancelled and userState, which RaiseExceptionIfNecessary and the inherited UserState
        ''' property read later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is stored as given. Result indexes into it without checking its length or
            ' whether it is Nothing.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CreateTemplateReply
            Get
                ' This check must run before the cast. If the call failed, it throws a
                ' TargetInvocationException that wraps Error; if the call was cancelled, it throws
                ' an InvalidOperationException. Either way, a failed call never reaches
                ' results(0).
                Me.RaiseExceptionIfNecessary
                ' CType returns Nothing when element 0 is Nothing and throws InvalidCastException
                ' if the element holds another type. An empty array raises
                ' IndexOutOfRangeException here.
                Return CType(Me.results(0),CreateTemplateReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteTemplateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same shape as the create wrapper, except that element 0 is expected to be a
        ''' DeleteTemplateReply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The base class stores the error and the cancellation flag, so the Result getter can
        ''' report a failed delete even though the reply type has no fields.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As DeleteTemplateReply
            Get
                ' DeleteTemplateReply carries no data, so reading Result mainly serves to surface
                ' an error or cancellation from this point.
                Me.RaiseExceptionIfNecessary
                ' A reply object returned by the service comes back as an empty instance; Nothing
                ' passes through the cast unchanged.
                Return CType(Me.results(0),DeleteTemplateReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTemplateInformationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw results for a single-template lookup; element 0 should hold a
        ''' GetTemplateInformationReply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by code in this assembly when the asynchronous lookup finishes, whether it
        ''' succeeded, failed or was cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetTemplateInformationReply
            Get
                ' Running this check first means a cancellation is reported as
                ' InvalidOperationException rather than as a cast or index error.
                Me.RaiseExceptionIfNecessary
                ' The Information field of the returned reply may itself be Nothing; this cast
                ' does not inspect it.
                Return CType(Me.results(0),GetTemplateInformationReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTemplateInformationListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw results for a list lookup; element 0 should hold a
        ''' GetTemplateInformationListReply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the same four inputs as the other wrappers, so all of them share one completion
        ''' pattern.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetTemplateInformationListReply
            Get
                ' On failure this throws, and the list below is never returned.
                Me.RaiseExceptionIfNecessary
                ' If the reply XML has no InformationList element, XmlSerializer leaves that field
                ' Nothing rather than an empty array. Callers that loop over it must allow for
                ' Nothing.
                Return CType(Me.results(0),GetTemplateInformationListReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PublishTemplateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw results of a publish call, read only through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The exception passed in here is what RaiseExceptionIfNecessary rethrows, wrapped, from
        ''' the Result getter.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As PublishTemplateReply
            Get
                ' PublishTemplateReply has no fields, so this throw is the only failure signal the
                ' wrapper gives.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is returned as an empty reply object, or as Nothing if that is what
                ' the results held.
                Return CType(Me.results(0),PublishTemplateReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RenameTemplateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw results of a rename call; element 0 should hold a RenameTemplateReply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores the outcome of the asynchronous rename for the completion handler to read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RenameTemplateReply
            Get
                ' A cancelled or failed rename throws here, before the results array is touched.
                Me.RaiseExceptionIfNecessary
                ' RenameTemplateReply carries no data, so a successful read confirms only that no
                ' error was recorded.
                Return CType(Me.results(0),RenameTemplateReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateTemplateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw results of an update call; element 0 should hold an UpdateTemplateReply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend construction keeps outside code from creating a completed result with an
        ''' arbitrary error or state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UpdateTemplateReply
            Get
                ' The same ordering rule as the other wrappers applies: the error and cancellation
                ' checks come before any access to results.
                Me.RaiseExceptionIfNecessary
                ' The returned reply carries the template's TemplateInformation after the update.
                ' As with every wrapper here, a wrong element type raises InvalidCastException.
                Return CType(Me.results(0),UpdateTemplateReply)
            End Get
        End Property
    End Class
    
End Namespace
