' Defines the XML-serializable enumerations and the asynchronous-completion types used by SOAP
' client proxies for two services, one under ServiceProxy and one under TemplateProxy. Each enum
' is bound to a shared XML namespace, so XmlSerializer reads and writes its members by name when
' requests and replies cross the wire. For each asynchronous operation, a class derived from
' AsyncCompletedEventArgs carries the call's results array plus any error, cancellation flag and
' caller state, and a matching delegate gives the signature of the event raised when that call
' finishes. A handler receives the args through the delegate and reads Result, which first
' rethrows any failure and then casts the first result to the operation's reply type. Option
' Strict Off relaxes implicit narrowing and late binding for the whole file, while Option Explicit
' On still requires every variable to be declared.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ServiceProxy
    
    ''' <summary>
    ''' Enums here without explicit values are numbered from 0 in declaration order, so GeneralError
    ''' = 0, AccessDenied = 1 and so on up to TimeoutError = 16. XmlSerializer writes the member
    ''' name rather than the number, so renaming a member changes the XML text exchanged with the
    ''' service, and reordering changes the integers seen by any code that casts to or from Integer.
    ''' GatewayFilterFlag differs: its Flags values are powers of two, so CardPresent Or Refund = 2
    ''' + 16 = 18, which is written as "CardPresent Refund". All is the single bit 8, not the union
    ''' of the others.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Enum ServiceErrorCode
        
        '''<remarks/>
        GeneralError
        
        '''<remarks/>
        AccessDenied
        
        '''<remarks/>
        InvalidAppDatabaseName
        
        '''<remarks/>
        InvalidRequest
        
        '''<remarks/>
        BadWebConfig
        
        '''<remarks/>
        DbTransactionOutOfSync
        
        '''<remarks/>
        DbConnectionError
        
        '''<remarks/>
        DataFormError
        
        '''<remarks/>
        BadMetaData
        
        '''<remarks/>
        ServiceExecutionError
        
        '''<remarks/>
        BusinessProcessError
        
        '''<remarks/>
        InvalidAPIUse
        
        '''<remarks/>
        DatabaseRevisionMismatch
        
        '''<remarks/>
        InvalidSiteInfoID
        
        '''<remarks/>
        InvalidProductIsHash
        
        '''<remarks/>
        ProductListNotLoaded
        
        '''<remarks/>
        TimeoutError
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Enum VerificationMethod
        
        '''<remarks/>
        None
        
        '''<remarks/>
        PIN
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Enum ProcessingResultCode
        
        '''<remarks/>
        Approved
        
        '''<remarks/>
        ValidationError
        
        '''<remarks/>
        GatewayDecline
        
        '''<remarks/>
        ProcessingError
        
        '''<remarks/>
        NotProcessed
        
        '''<remarks/>
        OfflineProcessing
        
        '''<remarks/>
        GatewayProcessing
        
        '''<remarks/>
        GatewayPending
        
        '''<remarks/>
        Pending
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Enum TransactionSource
        
        '''<remarks/>
        CardNotPresent
        
        '''<remarks/>
        CardPresent
        
        '''<remarks/>
        CardPresentKiosk
        
        '''<remarks/>
        StoreCard
        
        '''<remarks/>
        UpdateCard
        
        '''<remarks/>
        Mobile
        
        '''<remarks/>
        DirectDebit
        
        '''<remarks/>
        SmartCard
        
        '''<remarks/>
        StoreDirectDebit
        
        '''<remarks/>
        UpdateDirectDebit
    End Enum
    
    '''<remarks/>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1"),  _
     System.FlagsAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Enum GatewayFilterFlag
        
        '''<remarks/>
        Batch = 1
        
        '''<remarks/>
        CardPresent = 2
        
        '''<remarks/>
        CardNotPresent = 4
        
        '''<remarks/>
        All = 8
        
        '''<remarks/>
        Refund = 16
        
        '''<remarks/>
        BatchRefund = 32
        
        '''<remarks/>
        DirectDebit = 64
        
        '''<remarks/>
        SmartCard = 128
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Enum DataFormInvalidFieldReason
        
        '''<remarks/>
        RequiredFldMissing
        
        '''<remarks/>
        DataTooLong
        
        '''<remarks/>
        InvalidDataFormat
        
        '''<remarks/>
        ValueGreaterThanMax
        
        '''<remarks/>
        ValueLessThanMin
        
        '''<remarks/>
        DataNotUnique
        
        '''<remarks/>
        InvalidCodeTableEntry
        
        '''<remarks/>
        DBForeignKeyFailure
        
        '''<remarks/>
        DBConstraintFailure
        
        '''<remarks/>
        CustomException
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Enum DataFormErrorCode
        
        '''<remarks/>
        GeneralError
        
        '''<remarks/>
        InvalidFieldID
        
        '''<remarks/>
        InsufficientFields
        
        '''<remarks/>
        InvalidFieldValue
        
        '''<remarks/>
        ConcurrencyViolation
        
        '''<remarks/>
        RecordNotFound
        
        '''<remarks/>
        BBPSGatewayProcessingFailure
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub ChargeTransactionCompletedEventHandler(ByVal sender As Object, ByVal e As ChargeTransactionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPublicKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values produced by the finished call, with the reply at index 0. It is
        ''' private, so callers reach it only through Result, which checks the error state first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build one. The exception, cancelled and
        ''' userState arguments become the base class's Error, Cancelled and UserState properties.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base must be initialised before Result is read, because
            ' RaiseExceptionIfNecessary inspects the Error and Cancelled values stored here.
            MyBase.New(exception, cancelled, userState)
            ' Arrays are reference types, so this keeps the caller's array rather than a copy, and
            ' any later change to that array shows through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetPublicKeyReply
            Get
                ' Throws TargetInvocationException with Error as its InnerException when the call
                ' failed, or InvalidOperationException when it was cancelled. Reading Result
                ' without first checking e.Error and e.Cancelled can therefore throw inside the
                ' handler.
                Me.RaiseExceptionIfNecessary
                ' With a Nothing element the cast returns Nothing. An element of another type
                ' throws InvalidCastException, and an empty or Nothing array fails before the cast
                ' on the index.
                Return CType(Me.results(0),GetPublicKeyReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub GetPublicKeyCompletedEventHandler(ByVal sender As Object, ByVal e As GetPublicKeyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateCardInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the public-key args: one reply expected at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built with the outcome of an UpdateCardInfo call and handed to
        ''' UpdateCardInfoCompletedEventHandler subscribers as e.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UpdateCardInfoReply
            Get
                ' A failed or cancelled card update surfaces here as an exception instead of a
                ' Nothing reply.
                Me.RaiseExceptionIfNecessary
                ' Yields the UpdateCardInfoReply only once the checks above have passed.
                Return CType(Me.results(0),UpdateCardInfoReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub UpdateCardInfoCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateCardInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MerchantAccountListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Receives the results of a MerchantAccountList call, whose reply object sits in the first
        ''' slot.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' userState passes through untouched, so a caller running several list requests at
            ' once can tell their completions apart by e.UserState.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As MerchantAccountListReply
            Get
                ' Must run before the cast, so a failed request never hands out a stale or partial
                ' reply.
                Me.RaiseExceptionIfNecessary
                ' The reply comes back as a single MerchantAccountListReply object, not as an
                ' array of accounts.
                Return CType(Me.results(0),MerchantAccountListReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub MerchantAccountListCompletedEventHandler(ByVal sender As Object, ByVal e As MerchantAccountListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a Ping call. Even this simple call is checked through the same error path
        ''' before the reply is exposed.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A non-Nothing exception here makes every read of Result throw, while Error and
            ' Cancelled stay readable without throwing.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As PingReply
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns PingReply. Whatever fields it carries are read only after this succeeds.
                Return CType(Me.results(0),PingReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub PingCompletedEventHandler(ByVal sender As Object, ByVal e As PingCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CardPresentKioskCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a kiosk card-present call, stored until a handler asks for Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' cancelled = True with no exception still blocks Result, because the base check
            ' treats cancellation as a failure to read.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CardPresentKioskReply
            Get
                ' Separates the kiosk outcome from the reply contents: transport or server faults
                ' throw here, before any reply data is examined.
                Me.RaiseExceptionIfNecessary
                ' The cast targets CardPresentKioskReply specifically, so a reply of the plain
                ' card-present type in this slot throws InvalidCastException.
                Return CType(Me.results(0),CardPresentKioskReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub CardPresentKioskCompletedEventHandler(ByVal sender As Object, ByVal e As CardPresentKioskCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CardPresentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a card-present call, one reply expected at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passes the outcome to the base so that Error, Cancelled and UserState are available
            ' to the handler without touching Result.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CardPresentReply
            Get
                ' Rethrows before the cast, so callers never see a reply object when the call
                ' itself failed.
                Me.RaiseExceptionIfNecessary
                ' CardPresentReply is the only type accepted at index 0 for this operation.
                Return CType(Me.results(0),CardPresentReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub CardPresentCompletedEventHandler(ByVal sender As Object, ByVal e As CardPresentCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DirectDebitCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a direct-debit call, read only through Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The three outcome arguments are stored by the base as given; no validation of their
            ' combination happens here.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As DirectDebitReply
            Get
                ' A server fault on the debit request throws here, wrapped in
                ' TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                ' Casts the first result to DirectDebitReply; elements after index 0, if any, are
                ' ignored.
                Return CType(Me.results(0),DirectDebitReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub DirectDebitCompletedEventHandler(ByVal sender As Object, ByVal e As DirectDebitCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MobilePayCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a mobile payment call, stored for Result to read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Whatever userState the caller supplied when starting the call comes back unchanged
            ' through e.UserState.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As MobilePayReply
            Get
                ' Checks the error and cancellation state before exposing a MobilePayReply.
                Me.RaiseExceptionIfNecessary
                ' The reply object itself is returned, not a copy, so a handler that changes it
                ' changes what any other reader of Result sees.
                Return CType(Me.results(0),MobilePayReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub MobilePayCompletedEventHandler(ByVal sender As Object, ByVal e As MobilePayCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SmartCardCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a smart-card call, reply at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Same construction order as the other args classes: base state first, then the
            ' results array.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SmartCardReply
            Get
                ' Smart-card failures reach the handler as an exception here, not as a special
                ' reply value.
                Me.RaiseExceptionIfNecessary
                ' Returns the SmartCardReply, or Nothing if the first element is Nothing.
                Return CType(Me.results(0),SmartCardReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub SmartCardCompletedEventHandler(ByVal sender As Object, ByVal e As SmartCardCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StoreCardInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a call that stores card details; the reply sits at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A handler typed as StoreCardInfoCompletedEventHandler receives this class as e.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StoreCardInfoReply
            Get
                ' Rethrows any failure before the stored-card reply is exposed.
                Me.RaiseExceptionIfNecessary
                ' Only StoreCardInfoReply is accepted here. The update reply type, though related
                ' by name, would throw InvalidCastException.
                Return CType(Me.results(0),StoreCardInfoReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub StoreCardInfoCompletedEventHandler(ByVal sender As Object, ByVal e As StoreCardInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StoreDirectDebitAccountInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a call that stores direct-debit account details.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Cancellation recorded here makes Result throw InvalidOperationException even if a
            ' reply object was also supplied.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StoreDirectDebitAccountInfoReply
            Get
                ' Ensures a handler cannot treat a failed account store as a success by reading a
                ' reply.
                Me.RaiseExceptionIfNecessary
                ' Casts the first result to StoreDirectDebitAccountInfoReply.
                Return CType(Me.results(0),StoreDirectDebitAccountInfoReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub StoreDirectDebitAccountInfoCompletedEventHandler(ByVal sender As Object, ByVal e As StoreDirectDebitAccountInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CardNotPresentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a card-not-present call, kept for Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' exception, cancelled and userState reach the base exactly as passed by the proxy
            ' that raised the event.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CardNotPresentReply
            Get
                ' A card-not-present request that faulted throws here; check e.Error first to
                ' handle it without an exception.
                Me.RaiseExceptionIfNecessary
                ' Returns the CardNotPresentReply held at index 0.
                Return CType(Me.results(0),CardNotPresentReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub CardNotPresentCompletedEventHandler(ByVal sender As Object, ByVal e As CardNotPresentCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TransactionResponseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a transaction-response call, read through Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the outcome, and this class adds only the typed access to the
            ' reply.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TransactionResponseReply
            Get
                ' Throws before the cast when the call failed or was cancelled, so a null-looking
                ' reply never stands in for an error.
                Me.RaiseExceptionIfNecessary
                ' Casts to TransactionResponseReply.
                Return CType(Me.results(0),TransactionResponseReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub TransactionResponseCompletedEventHandler(ByVal sender As Object, ByVal e As TransactionResponseCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateDirectDebitAccountInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a call that updates direct-debit account details.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Follows the same order as every other args class here, so Result behaves identically
            ' across operations.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UpdateDirectDebitAccountInfoReply
            Get
                ' A failed update throws here rather than returning a reply.
                Me.RaiseExceptionIfNecessary
                ' Returns the UpdateDirectDebitAccountInfoReply. The store variant is a separate
                ' type and would not cast.
                Return CType(Me.results(0),UpdateDirectDebitAccountInfoReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub UpdateDirectDebitAccountInfoCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateDirectDebitAccountInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub CancelSmartCardTransactionCompletedEventHandler(ByVal sender As Object, ByVal e As CancelSmartCardTransactionCompletedEventArgs)
    
End Namespace

Namespace TemplateProxy
    
    ''' <summary>
    ''' These TemplateProxy enums are separate CLR types from the same-named ones in ServiceProxy,
    ''' even though both map to the same XML type names and namespace. A value of one therefore has
    ''' to be converted, by Integer or by name, before it can be used where the other is expected.
    ''' The member lists currently match in order, so the Integer route keeps the meaning only while
    ''' both stay aligned. CaptchaPolicy follows the same implicit numbering, with Defer = 0,
    ''' Require = 1 and Forbid = 2.
    ''' </summary>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Enum ServiceErrorCode
        
        '''<remarks/>
        GeneralError
        
        '''<remarks/>
        AccessDenied
        
        '''<remarks/>
        InvalidAppDatabaseName
        
        '''<remarks/>
        InvalidRequest
        
        '''<remarks/>
        BadWebConfig
        
        '''<remarks/>
        DbTransactionOutOfSync
        
        '''<remarks/>
        DbConnectionError
        
        '''<remarks/>
        DataFormError
        
        '''<remarks/>
        BadMetaData
        
        '''<remarks/>
        ServiceExecutionError
        
        '''<remarks/>
        BusinessProcessError
        
        '''<remarks/>
        InvalidAPIUse
        
        '''<remarks/>
        DatabaseRevisionMismatch
        
        '''<remarks/>
        InvalidSiteInfoID
        
        '''<remarks/>
        InvalidProductIsHash
        
        '''<remarks/>
        ProductListNotLoaded
        
        '''<remarks/>
        TimeoutError
    End Enum
    
    '''<remarks/>
    <System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Enum CaptchaPolicy
        
        '''<remarks/>
        Defer
        
        '''<remarks/>
        Require
        
        '''<remarks/>
        Forbid
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Enum DataFormInvalidFieldReason
        
        '''<remarks/>
        RequiredFldMissing
        
        '''<remarks/>
        DataTooLong
        
        '''<remarks/>
        InvalidDataFormat
        
        '''<remarks/>
        ValueGreaterThanMax
        
        '''<remarks/>
        ValueLessThanMin
        
        '''<remarks/>
        DataNotUnique
        
        '''<remarks/>
        InvalidCodeTableEntry
        
        '''<remarks/>
        DBForeignKeyFailure
        
        '''<remarks/>
        DBConstraintFailure
        
        '''<remarks/>
        CustomException
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")>  _
    Public Enum DataFormErrorCode
        
        '''<remarks/>
        GeneralError
        
        '''<remarks/>
        InvalidFieldID
        
        '''<remarks/>
        InsufficientFields
        
        '''<remarks/>
        InvalidFieldValue
        
        '''<remarks/>
        ConcurrencyViolation
        
        '''<remarks/>
        RecordNotFound
        
        '''<remarks/>
        BBPSGatewayProcessingFailure
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub CreateTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As CreateTemplateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub DeleteTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteTemplateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub GetTemplateInformationCompletedEventHandler(ByVal sender As Object, ByVal e As GetTemplateInformationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub GetTemplateInformationListCompletedEventHandler(ByVal sender As Object, ByVal e As GetTemplateInformationListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub PublishTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As PublishTemplateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub RenameTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As RenameTemplateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1")>  _
    Public Delegate Sub UpdateTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateTemplateCompletedEventArgs)
    
End Namespace
