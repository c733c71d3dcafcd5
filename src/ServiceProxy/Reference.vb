' Defines the XML shapes exchanged with a SOAP payment service: request classes, matching reply
' classes, shared pieces such as Address and FormConfiguration, an error header, and completion
' arguments for asynchronous calls. Every request derives from ServiceRequest, whose ClientAppInfo
' carries caller settings mostly as XML attributes. The XmlInclude list on ServiceRequest lets
' XmlSerializer write and read any listed subclass through that base type. Replies come back as
' plain field bags, while errors arrive in ResponseErrorHeader, whose DataFormErrorInfo may nest
' an SQLErrorInfo. The event-argument classes keep the result array of a finished call and hand
' out the reply only through Result.
Option Strict On
Option Explicit On


Namespace ServiceProxy
    
    ''' <summary>
    ''' Every type in this file maps to the XML namespace Eltelix.AppFx.WebService.API.1. On
    ''' reading, elements in another namespace are not matched, and their fields keep their
    ''' defaults. This class derives from SoapHeader, so it travels in the SOAP Header rather than
    ''' the body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1", IsNullable:=false)>  _
    Public Class ResponseErrorHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Public fields are written as child elements in declaration order. A string left as
        ''' Nothing produces no element, and a missing element reads back as Nothing, so each string
        ''' here needs a null check before use.
        ''' </summary>
        Public Name As String
        
        ''' <summary>
        ''' The enum is written by member name. On reading, text that matches no member makes
        ''' XmlSerializer throw instead of storing an unknown value, and a missing element leaves
        ''' the enum's zero value.
        ''' </summary>
        Public ErrorCode As ServiceErrorCode
        
        Public ErrorText As String
        
        Public ExceptionDetails As String
        
        Public RootRequestName As String
        
        Public RequestProcessorName As String
        
        ''' <summary>
        ''' A nested object written as its own element with child fields. It stays Nothing when the
        ''' header carries no form error, so walk from here to SQLErrorInfo with null checks at each
        ''' step.
        ''' </summary>
        Public DataFormErrorInfo As DataFormErrorInfo
        
        ''' <summary>
        ''' Collects each attribute on the header element that no field maps to, so unknown
        ''' attributes survive a read and are written back on the next write. It stays Nothing when
        ''' there are none, and adding an attribute-mapped field here would move that attribute out
        ''' of this array.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public AnyAttr() As System.Xml.XmlAttribute
    End Class
    
    ''' <summary>
    ''' Inherits Object only restates the default base. This class has no XmlRoot, so it is only
    ''' ever written as a child element named after the field that holds it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class DataFormErrorInfo
        Inherits Object
        
        ''' <summary>
        ''' DataFormErrorCode and, below, DataFormInvalidFieldReason follow the enum rule: unknown
        ''' text fails the read, and a missing element leaves the zero member.
        ''' </summary>
        Public ErrorCode As DataFormErrorCode
        
        Public ErrorMsg As String
        
        Public InvalidFieldID As String
        
        Public InvalidFieldReason As DataFormInvalidFieldReason
        
        ''' <summary>
        ''' Guid is a value type with no matching Specified field, so it is always written, even
        ''' when never set, and after reading it holds a Guid value rather than Nothing.
        ''' </summary>
        Public InvalidFormID As System.Guid
        
        Public InvalidFieldCollectionFieldID As String
        
        Public InvalidFieldPath As String
        
        ''' <summary>
        ''' Holds the database error details; Nothing unless the header includes them.
        ''' </summary>
        Public SQLErrorInfo As SQLErrorInfo
    End Class
    
    ''' <summary>
    ''' Each Integer and Boolean member pairs a DefaultValue with an identical initializer.
    ''' XmlSerializer skips writing a member equal to its DefaultValue, and on reading a missing
    ''' element leaves the initializer in place, so the round trip keeps the value. For example
    ''' ErrorNumber = 0 writes no element and reads back as 0, while ErrorNumber = 5 is written and
    ''' restored as 5.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class SQLErrorInfo
        
        Public ErrorMessage As String
        
        ''' <summary>
        ''' Changing this DefaultValue without the initializer breaks the round trip: a value equal
        ''' to the new default is dropped on writing and then read back as the old initializer.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute(CType(0, Integer))>  _
        Public ErrorNumber As Integer = 0
        
        <System.ComponentModel.DefaultValueAttribute(CType(0, Integer))>  _
        Public Severity As Integer = 0
        
        <System.ComponentModel.DefaultValueAttribute(CType(0, Integer))>  _
        Public State As Integer = 0
        
        Public Procedure As String
        
        <System.ComponentModel.DefaultValueAttribute(CType(0, Integer))>  _
        Public LineNumber As Integer = 0
        
        Public ReThrowingProcedure As String
        
        ''' <summary>
        ''' Booleans follow the same default rule, so False never appears on the wire, and a reader
        ''' cannot tell False from absent.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute(False)>  _
        Public IsConcurrencyError As Boolean = false
        
        <System.ComponentModel.DefaultValueAttribute(False)>  _
        Public IsRecordSecurityPermissionError As Boolean = false
        
        <System.ComponentModel.DefaultValueAttribute(CType(0, Integer))>  _
        Public Instance As Integer = 0
        
        ''' <summary>
        ''' Unlike its siblings, this member is an XML attribute on the SQLErrorInfo element rather
        ''' than a child element; it too is left out when False.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute(False)>  _
        Public WasRethrownByStandardHandler As Boolean = false
    End Class
    
    ''' <summary>
    ''' Token, Success, ProcessURI and Message form a four-field shape repeated by several reply
    ''' classes below. They share no base type, so code that treats them alike must branch by type
    ''' or copy fields, and any change to the shape must be repeated in each class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class UpdateDirectDebitAccountInfoReply
        
        ''' <summary>
        ''' Token and Success are value types and so always hold a value after reading, while
        ''' ProcessURI and Message read as Nothing when missing.
        ''' </summary>
        Public Token As System.Guid
        
        Public Success As Boolean
        
        Public ProcessURI As String
        
        Public Message As String
    End Class
    
    ''' <summary>
    ''' Carries the fields of ChargeTransactionReply in the same order after a leading DataLoaded
    ''' flag, then adds direct debit, card application and terminal details. The two are separate
    ''' types, so one must be copied field by field to be used as the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class TransactionResponseReply
        
        Public DataLoaded As Boolean
        
        Public AuthorizationCode As String
        
        Public ReferenceNumber As String
        
        ''' <summary>
        ''' Decimal is written in XML schema decimal form, independent of the current culture;
        ''' AmountAsCurrency is a separate string with no link to this value on this side.
        ''' </summary>
        Public Amount As Decimal
        
        ''' <summary>
        ''' ProcessingResultCode follows the enum rule: unknown text fails the read, a missing
        ''' element leaves the zero member.
        ''' </summary>
        Public ResultCode As ProcessingResultCode
        
        Public ResultText As String
        
        Public TransactionID As System.Guid
        
        Public ValidationError As String
        
        Public GatewayId As System.Guid
        
        Public VendorID As String
        
        Public BBPSTransactionID As System.Guid
        
        Public BillingAddress As String
        
        Public BillingCity As String
        
        Public BillingState As String
        
        Public BillingPostCode As String
        
        Public BillingCountry As String
        
        Public BillingPhone As String
        
        Public BillingEmail As String
        
        Public CreditCardHolder As String
        
        Public CreditCardLast4 As String
        
        Public CreditCardToken As System.Guid
        
        Public CreditCardExpiry As String
        
        Public CreditCardValidFrom As String
        
        Public CreditCardIssueNum As String
        
        ''' <summary>
        ''' Stored as Integer, so leading zeros in the number are not kept, and a missing element
        ''' reads as 0.
        ''' </summary>
        Public CreditCardIIN As Integer
        
        Public Note As String
        
        Public AmountAsCurrency As String
        
        ''' <summary>
        ''' XmlSerializer writes DateTime as xs:dateTime, and how the time zone appears depends on
        ''' the value's Kind; a missing element reads as DateTime.MinValue.
        ''' </summary>
        Public TransactionDate As System.DateTime
        
        Public Source As TransactionSource
        
        Public DirectDebitAccountToken As System.Guid
        
        Public DirectDebitHolder As String
        
        Public DirectDebitRoutingNumber As String
        
        Public DirectDebitAccountLast4 As String
        
        Public DirectDebitCheckNumber As String
        
        ''' <summary>
        ''' A plain Integer rather than an enum, so any number passes reading unchecked, and absence
        ''' reads as 0.
        ''' </summary>
        Public DirectDebitAccountType As Integer
        
        Public DirectDebitPendingDate As String
        
        Public ApplicationIdentifier As String
        
        Public ApplicationPreferredname As String
        
        Public VerificationMethod As VerificationMethod
        
        Public TerminalID As String
    End Class
    
    ''' <summary>
    ''' Same four-field reply shape as UpdateDirectDebitAccountInfoReply, with the same null rules
    ''' for its strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class CardNotPresentReply
        
        Public Token As System.Guid
        
        Public Success As Boolean
        
        Public ProcessURI As String
        
        Public Message As String
    End Class
    
    ''' <summary>
    ''' Same four-field reply shape; a separate type, so it cannot be passed where another reply
    ''' class is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class StoreDirectDebitAccountInfoReply
        
        Public Token As System.Guid
        
        Public Success As Boolean
        
        Public ProcessURI As String
        
        Public Message As String
    End Class
    
    ''' <summary>
    ''' Same four-field reply shape; a missing Success element reads as False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class StoreCardInfoReply
        
        Public Token As System.Guid
        
        Public Success As Boolean
        
        Public ProcessURI As String
        
        Public Message As String
    End Class
    
    ''' <summary>
    ''' Same four-field reply shape as the other Token, Success, ProcessURI and Message replies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class SmartCardReply
        
        Public Token As System.Guid
        
        Public Success As Boolean
        
        Public ProcessURI As String
        
        Public Message As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class MobilePayReply
        
        Public Token As System.Guid
        
        Public Success As Boolean
        
        Public ProcessURI As String
        
        Public Message As String
    End Class
    
    ''' <summary>
    ''' Same four-field reply shape; ProcessURI and Message may be Nothing after reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class DirectDebitReply
        
        Public Token As System.Guid
        
        Public Success As Boolean
        
        Public ProcessURI As String
        
        Public Message As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class CardPresentReply
        
        Public Token As System.Guid
        
        Public Success As Boolean
        
        Public ProcessURI As String
        
        Public Message As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class CardPresentKioskReply
        
        Public Token As System.Guid
        
        Public Success As Boolean
        
        Public ProcessURI As String
        
        Public Message As String
    End Class
    
    ''' <summary>
    ''' DBSPID is an Integer with no DefaultValue, so it is always written and reads as 0 when
    ''' absent; EchoedMessage reads as Nothing when absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class PingReply
        
        Public EchoedMessage As String
        
        Public DBSPID As Integer
    End Class
    
    ''' <summary>
    ''' Flat record for one entry of MerchantAccountListReply.Details. Its Supports flags and Use3DS
    ''' are plain Booleans with no DefaultValue, so each is always written, and a flag missing from
    ''' a reply reads as False rather than unknown.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class MerchantAccountListDetail
        
        Public ID As System.Guid
        
        Public Name As String
        
        Public GatewayID As System.Guid
        
        Public Gateway As String
        
        Public GatewayCurrencyID As System.Guid
        
        Public Currency As String
        
        Public Inactive As Boolean
        
        Public Processmode As String
        
        Public SupportsBatch As Boolean
        
        Public SupportsCardPresent As Boolean
        
        Public SupportsCardNotPresent As Boolean
        
        Public SupportsRefund As Boolean
        
        Public SupportsBatchRefund As Boolean
        
        Public Use3DS As Boolean
        
        Public ISO4217 As String
        
        Public SupportsDirectDebit As Boolean
        
        Public SupportsSmartCard As Boolean
        
        Public SupportsAuthCapture As Boolean
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class MerchantAccountListReply
        
        ''' <summary>
        ''' Written as a Details wrapper element with one MerchantAccountListDetail child per entry.
        ''' A reply without the wrapper leaves this as Nothing, so loop over it only after a null
        ''' check.
        ''' </summary>
        Public Details() As MerchantAccountListDetail
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class UpdateCardInfoReply
        
        Public Token As System.Guid
        
        Public Success As Boolean
        
        Public ProcessURI As String
        
        Public Message As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class GetPublicKeyReply
        
        Public PublicKey As System.Guid
    End Class
    
    ''' <summary>
    ''' Holds the transaction fields of TransactionResponseReply without DataLoaded and without the
    ''' trailing direct debit, application and terminal fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class ChargeTransactionReply
        
        Public AuthorizationCode As String
        
        Public ReferenceNumber As String
        
        Public Amount As Decimal
        
        Public ResultCode As ProcessingResultCode
        
        Public ResultText As String
        
        Public TransactionID As System.Guid
        
        Public ValidationError As String
        
        Public GatewayId As System.Guid
        
        Public VendorID As String
        
        Public BBPSTransactionID As System.Guid
        
        Public BillingAddress As String
        
        Public BillingCity As String
        
        Public BillingState As String
        
        Public BillingPostCode As String
        
        Public BillingCountry As String
        
        Public BillingPhone As String
        
        Public BillingEmail As String
        
        Public CreditCardHolder As String
        
        Public CreditCardLast4 As String
        
        Public CreditCardToken As System.Guid
        
        Public CreditCardExpiry As String
        
        Public CreditCardValidFrom As String
        
        Public CreditCardIssueNum As String
        
        Public CreditCardIIN As Integer
        
        Public Note As String
        
        Public AmountAsCurrency As String
        
        Public TransactionDate As System.DateTime
        
        Public Source As TransactionSource
    End Class
    
    ''' <summary>
    ''' Same four-field reply shape as the other Token-based replies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class CancelSmartCardTransactionReply
        
        Public Token As System.Guid
        
        Public Success As Boolean
        
        Public ProcessURI As String
        
        Public Message As String
    End Class
    
    ''' <summary>
    ''' Name is free text; nothing in this class checks it against any field list, and IsRequired is
    ''' always written, False when unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class FieldConfiguration
        
        Public Name As String
        
        Public IsRequired As Boolean
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class FormConfiguration
        
        ''' <summary>
        ''' Written as a wrapper element with one FieldConfiguration child per item; Nothing omits
        ''' the wrapper, and duplicate names are written as given because the array is not checked.
        ''' </summary>
        Public FieldConfigurationList() As FieldConfiguration
    End Class
    
    ''' <summary>
    ''' Used by several requests as BillingAddress. Each string left Nothing is simply omitted, so a
    ''' partly filled address is written with only the parts that were set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class Address
        
        Public Line As String
        
        Public City As String
        
        Public State As String
        
        Public PostCode As String
        
        Public Country As String
        
        Public Phone As String
        
        Public Email As String
    End Class
    
    ''' <summary>
    ''' Most members here are XML attributes on a single element; only ClientAppLicenseID is a child
    ''' element. It does not derive from SoapHeader; it is reached through
    ''' ServiceRequest.ClientAppInfo and is written wherever that request is written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class ClientAppInfoHeader
        
        Public ClientAppLicenseID As String
        
        ''' <summary>
        ''' Attribute strings left as Nothing are not written, so an unset value never reaches the
        ''' wire.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public REDatabaseToUse As String
        
        ''' <summary>
        ''' XmlSerializer leaves an attribute out when the field equals its DefaultValue. A reader
        ''' that finds the attribute missing keeps the field initializer, so the two must stay
        ''' equal. With ClientAppName = "Eltelix Enterprise" nothing is written, and the reader
        ''' restores the same text. Setting Nothing also writes nothing and reads back as this
        ''' default.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute("Eltelix Enterprise"),  _
         System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public ClientAppName As String = "Eltelix Enterprise"
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public SessionKey As String
        
        ''' <summary>
        ''' An Integer attribute with no DefaultValue, so it is always written, 0 when never set; a
        ''' receiver sees 0 rather than a missing value.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public TimeOutSeconds As Integer
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public RunAsUserName As String
        
        ''' <summary>
        ''' A Guid attribute, so it is always written as well, whether or not RunAsUserName is set.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public RunAsUserID As System.Guid
        
        ''' <summary>
        ''' Same DefaultValue and initializer pairing as ClientAppName: "en-US" is never written,
        ''' and a missing attribute reads back as "en-US", so a receiver must treat absence as that
        ''' value.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute("en-US"),  _
         System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public ClientUICulture As String = "en-US"
        
        ''' <summary>
        ''' Independent of ClientUICulture; setting one does not change the other, and the same
        ''' omit-when-default rule applies.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute("en-US"),  _
         System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public ClientCulture As String = "en-US"
        
        ''' <summary>
        ''' Holds a time zone name under the same omit-when-default rule; nothing here checks that a
        ''' set value names a real time zone.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute("Eastern Standard Time"),  _
         System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public TimeZone As String = "Eastern Standard Time"
    End Class
    
    ''' <summary>
    ''' Each XmlInclude registers one derived request with XmlSerializer, and every request class in
    ''' this file is listed. When a member typed as ServiceRequest holds a subclass, the serializer
    ''' writes the subclass fields plus an xsi:type attribute naming it, and on reading uses
    ''' xsi:type to build that class. A new request subclass left off this list makes serialization
    ''' throw InvalidOperationException because the type was not expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PingRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CancelSmartCardTransactionRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ChargeTransactionRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetPublicKeyRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UpdateCardInfoRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MerchantAccountListRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CardPresentKioskRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CardPresentRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DirectDebitRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MobilePayRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SmartCardRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StoreCardInfoRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StoreDirectDebitAccountInfoRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CardNotPresentRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactionResponseRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UpdateDirectDebitAccountInfoRequest))>  _
    Public Class ServiceRequest
        Inherits Object
        
        ''' <summary>
        ''' Inherited by every request class, so it is written first, before each subclass's own
        ''' fields. Left Nothing, no element is written, and none of the caller settings, defaults
        ''' included, are sent.
        ''' </summary>
        Public ClientAppInfo As ClientAppInfoHeader
    End Class
    
    ''' <summary>
    ''' Fields are written after ClientAppInfo in the order declared here, so reordering them
    ''' changes the element order on the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class UpdateDirectDebitAccountInfoRequest
        Inherits ServiceRequest
        
        Public Token As System.Guid
        
        Public DonorIP As String
        
        Public AccountToken As System.Guid
        
        Public MerchantAccountId As System.Guid
        
        Public Description As String
        
        Public CallbackURI As String
        
        ''' <summary>
        ''' Token, AccountToken, MerchantAccountId and Template are Guids and so always written,
        ''' even when left unset; assign each one that is meant to carry a value.
        ''' </summary>
        Public Template As System.Guid
        
        Public AccountHolder As String
        
        ''' <summary>
        ''' Left Nothing, no address element is written at all.
        ''' </summary>
        Public BillingAddress As Address
    End Class
    
    ''' <summary>
    ''' Adds only Token to the inherited ClientAppInfo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class TransactionResponseRequest
        Inherits ServiceRequest
        
        Public Token As System.Guid
    End Class
    
    ''' <summary>
    ''' Amount and ISO4217 are separate fields, and nothing here ties them together or checks the
    ''' code. For example Amount = 12.50 with ISO4217 = "USD" writes an Amount element of 12.50
    ''' regardless of the current culture, and a separate ISO4217 element; leaving ISO4217 Nothing
    ''' still sends the amount alone.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class CardNotPresentRequest
        Inherits ServiceRequest
        
        Public Token As System.Guid
        
        Public Amount As Decimal
        
        Public ISO4217 As String
        
        Public DonorIP As String
        
        Public CardToken As System.Guid
        
        Public Description As String
        
        Public MerchantAccountId As System.Guid
        
        Public CallbackURI As String
        
        Public Template As System.Guid
        
        ''' <summary>
        ''' A Boolean with no DefaultValue, so False is written explicitly rather than omitted.
        ''' </summary>
        Public UseCaptcha As Boolean
        
        Public Cardholder As String
        
        Public BillingAddress As Address
        
        ''' <summary>
        ''' Optional per-field settings; Nothing omits the whole element.
        ''' </summary>
        Public FormConfiguration As FormConfiguration
        
        Public Note As String
    End Class
    
    ''' <summary>
    ''' Holds the same fields as UpdateDirectDebitAccountInfoRequest in a different order. Because
    ''' XmlSerializer writes in declaration order, the two produce different element sequences even
    ''' when filled with the same values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class StoreDirectDebitAccountInfoRequest
        Inherits ServiceRequest
        
        Public Token As System.Guid
        
        Public AccountToken As System.Guid
        
        Public AccountHolder As String
        
        Public MerchantAccountId As System.Guid
        
        Public DonorIP As String
        
        Public Description As String
        
        Public CallbackURI As String
        
        Public Template As System.Guid
        
        Public BillingAddress As Address
    End Class
    
    ''' <summary>
    ''' Has the fields of UpdateCardInfoRequest in the same order; the two differ only in type name,
    ''' which becomes the xsi:type when written through ServiceRequest.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class StoreCardInfoRequest
        Inherits ServiceRequest
        
        Public Token As System.Guid
        
        Public DonorIP As String
        
        Public CardToken As System.Guid
        
        Public Description As String
        
        Public MerchantAccountId As System.Guid
        
        Public CallbackURI As String
        
        Public Template As System.Guid
        
        Public Cardholder As String
        
        Public BillingAddress As Address
    End Class
    
    ''' <summary>
    ''' Starts with MerchantAccountId rather than Token, uses CountryISO where the card requests use
    ''' ISO4217, and carries no cardholder or billing address.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class SmartCardRequest
        Inherits ServiceRequest
        
        Public MerchantAccountId As System.Guid
        
        Public Amount As Decimal
        
        Public SmartPosId As String
        
        Public Token As System.Guid
        
        Public CountryISO As String
        
        Public Description As String
        
        Public CardToken As System.Guid
        
        Public DonorIP As String
        
        Public CallbackURI As String
        
        Public Template As System.Guid
    End Class
    
    ''' <summary>
    ''' Extends the card fields with display, receipt, security code, version and terminal location
    ''' data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class MobilePayRequest
        Inherits ServiceRequest
        
        Public Token As System.Guid
        
        Public Amount As Decimal
        
        Public ISO4217 As String
        
        Public DonorIP As String
        
        Public CardToken As System.Guid
        
        Public Description As String
        
        Public MerchantAccountId As System.Guid
        
        Public CallbackURI As String
        
        Public Template As System.Guid
        
        Public Cardholder As String
        
        Public BillingAddress As Address
        
        Public DisplayAddress As Boolean
        
        Public EmailReceiptSubject As String
        
        ''' <summary>
        ''' Independent of EmailReceiptSubject: a subject left Nothing is omitted, while this flag
        ''' is always written.
        ''' </summary>
        Public ShouldSendEmailReceipt As Boolean
        
        Public SecurityCode As String
        
        Public MobilePayServiceVersion As String
        
        Public MobilePayAppVersion As String
        
        ''' <summary>
        ''' Coordinates are Decimal, so they are always written, 0 when unset, and keep their digits
        ''' exactly; for example 12.3456 is written as 12.3456 with no floating-point rounding.
        ''' </summary>
        Public TerminalLatitude As Decimal
        
        Public TerminalLongitude As Decimal
        
        ''' <summary>
        ''' Named Notes here while other requests use Note; the element name follows the field name,
        ''' so the two are not interchangeable.
        ''' </summary>
        Public Notes As String
    End Class
    
    ''' <summary>
    ''' Mirrors CardNotPresentRequest field for field, with AccountHolder in place of Cardholder and
    ''' no CardToken.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class DirectDebitRequest
        Inherits ServiceRequest
        
        Public Token As System.Guid
        
        Public Amount As Decimal
        
        Public ISO4217 As String
        
        Public DonorIP As String
        
        Public Description As String
        
        Public MerchantAccountId As System.Guid
        
        Public CallbackURI As String
        
        Public Template As System.Guid
        
        Public UseCaptcha As Boolean
        
        Public AccountHolder As String
        
        Public BillingAddress As Address
        
        Public FormConfiguration As FormConfiguration
        
        Public Note As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class CardPresentRequest
        Inherits ServiceRequest
        
        Public Token As System.Guid
        
        Public Amount As Decimal
        
        Public ISO4217 As String
        
        Public DonorIP As String
        
        Public CardToken As System.Guid
        
        Public Description As String
        
        Public MerchantAccountId As System.Guid
        
        Public CallbackURI As String
        
        Public Template As System.Guid
        
        Public Cardholder As String
        
        Public BillingAddress As Address
        
        ''' <summary>
        ''' Always written, False when unset.
        ''' </summary>
        Public DisplayAddress As Boolean
        
        Public TerminalId As String
        
        Public Note As String
    End Class
    
    ''' <summary>
    ''' Matches CardPresentRequest in the same order except that it has no DisplayAddress field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class CardPresentKioskRequest
        Inherits ServiceRequest
        
        Public Token As System.Guid
        
        Public Amount As Decimal
        
        Public ISO4217 As String
        
        Public DonorIP As String
        
        Public CardToken As System.Guid
        
        Public Description As String
        
        Public MerchantAccountId As System.Guid
        
        Public CallbackURI As String
        
        Public Template As System.Guid
        
        Public Cardholder As String
        
        Public BillingAddress As Address
        
        Public TerminalId As String
        
        Public Note As String
    End Class
    
    ''' <summary>
    ''' ConnectToDatabase is always written, False when unset; MessageToEcho is omitted when
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class PingRequest
        Inherits ServiceRequest
        
        Public MessageToEcho As String
        
        Public ConnectToDatabase As Boolean
    End Class
    
    ''' <summary>
    ''' ActiveOnly and GatewayFilter are value types and so always written, False and the enum's
    ''' zero member when unset; VendorIDFilter is the only filter that is left out, when kept
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class MerchantAccountListRequest
        Inherits ServiceRequest
        
        Public ActiveOnly As Boolean
        
        Public GatewayFilter As GatewayFilterFlag
        
        Public VendorIDFilter As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class UpdateCardInfoRequest
        Inherits ServiceRequest
        
        Public Token As System.Guid
        
        Public DonorIP As String
        
        Public CardToken As System.Guid
        
        Public Description As String
        
        Public MerchantAccountId As System.Guid
        
        Public CallbackURI As String
        
        Public Template As System.Guid
        
        Public Cardholder As String
        
        Public BillingAddress As Address
    End Class
    
    ''' <summary>
    ''' Declares no fields, so when written it carries only the inherited ClientAppInfo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class GetPublicKeyRequest
        Inherits ServiceRequest
    End Class
    
    ''' <summary>
    ''' Sends only TransactionID besides ClientAppInfo; as a Guid it is written even when never set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class ChargeTransactionRequest
        Inherits ServiceRequest
        
        Public TransactionID As System.Guid
    End Class
    
    ''' <summary>
    ''' Shares MerchantAccountId, SmartPosId, Token, DonorIP, CallbackURI and Template with
    ''' SmartCardRequest but has no amount, country, description or card token.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Class CancelSmartCardTransactionRequest
        Inherits ServiceRequest
        
        Public MerchantAccountId As System.Guid
        
        Public SmartPosId As String
        
        Public Token As System.Guid
        
        Public DonorIP As String
        
        Public CallbackURI As String
        
        Public Template As System.Guid
    End Class
    
    ''' <summary>
    ''' Completion data for an event-based asynchronous call: the base class keeps the error, cancel
    ''' flag and user state, and this class adds the raw result array. Unlike the data classes it
    ''' has no Serializable attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelSmartCardTransactionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' An untyped array as handed to the constructor; only element 0 is ever read, so extra
        ''' entries are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can create these arguments. The array
        ''' reference is stored as given, so later changes to its elements by the creator show
        ''' through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class must receive the exception and cancel flag so that
            ' RaiseExceptionIfNecessary can act on them later.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result As CancelSmartCardTransactionReply
            Get
                ' Reading Result after a failed call throws a TargetInvocationException wrapping
                ' Error, and after a cancelled call throws InvalidOperationException; only a
                ' completed call reaches the cast, so handlers should check Error and Cancelled
                ' first.
                Me.RaiseExceptionIfNecessary
                ' Element 0 must be a CancelSmartCardTransactionReply or Nothing: another type
                ' makes CType throw InvalidCastException, Nothing returns Nothing, an empty array
                ' throws IndexOutOfRangeException, and a Nothing array throws
                ' NullReferenceException.
                Return CType(Me.results(0),CancelSmartCardTransactionReply)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern as the class above, typed for ChargeTransactionReply; its handlers need the
    ''' same Error and Cancelled checks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ChargeTransactionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored without copying, exactly as in the class above.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result As ChargeTransactionReply
            Get
                ' Throws instead of returning when the call failed or was cancelled, so the cast
                ' below only runs for a completed call.
                Me.RaiseExceptionIfNecessary
                ' Same cast rules as above: the wrong type throws InvalidCastException, and
                ' Nothing passes through as Nothing.
                Return CType(Me.results(0),ChargeTransactionReply)
            End Get
        End Property
    End Class
    
End Namespace
