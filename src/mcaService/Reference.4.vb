' Supplies the completion side of an event-based asynchronous web service client: each delegate is
' the handler signature for one operation, taking a sender and that operation's completed-event
' arguments. Each event-args class wraps the object array from a finished call together with the
' error, cancellation flag and user state kept by AsyncCompletedEventArgs. Its constructor is
' Friend, so only code in the same assembly can create these objects. A handler reads Result,
' which first rethrows any stored error or cancellation and then casts element 0 of the array to
' the operation's return type. Option Strict Off permits late binding and implicit narrowing, yet
' every conversion shown is an explicit CType.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace mcaService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getRecvrMangrDtlsForPANCompletedEventHandler(ByVal sender As Object, ByVal e As getRecvrMangrDtlsForPANCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getChargeHolderDtlsCompletedEventHandler(ByVal sender As Object, ByVal e As getChargeHolderDtlsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getChrgHolderAddressWitCondCompletedEventHandler(ByVal sender As Object, ByVal e As getChrgHolderAddressWitCondCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getAuthPersonForeignDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getAuthPersonForeignDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getDirectorDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getDirectorDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCompanyNameListCompletedEventHandler(ByVal sender As Object, ByVal e As getCompanyNameListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getReceiverManagerDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getReceiverManagerDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getChangedNameWithNameatIncorpCompletedEventHandler(ByVal sender As Object, ByVal e As getChangedNameWithNameatIncorpCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCompanyDirectorDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getCompanyDirectorDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getDirectorNameCompletedEventHandler(ByVal sender As Object, ByVal e As getDirectorNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getReceiverManagerBlockDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getReceiverManagerBlockDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getSignatoryNameCompletedEventHandler(ByVal sender As Object, ByVal e As getSignatoryNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getChangedNameCompletedEventHandler(ByVal sender As Object, ByVal e As getChangedNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getForm32DINDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getForm32DINDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getChargeDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getChargeDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCLSSSRNDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getCLSSSRNDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getRecvrMangrBlockDtlsForPANCompletedEventHandler(ByVal sender As Object, ByVal e As getRecvrMangrBlockDtlsForPANCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getChargeHolderBlockDtlsCompletedEventHandler(ByVal sender As Object, ByVal e As getChargeHolderBlockDtlsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getDINDetailsNewCompletedEventHandler(ByVal sender As Object, ByVal e As getDINDetailsNewCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCAODetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getCAODetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCompanySplitDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getCompanySplitDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getChrgHolderDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getChrgHolderDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getAuthPersonIndianDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getAuthPersonIndianDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getForm1AddressDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getForm1AddressDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getAuthPersonForeignDetailsForCompanyCompletedEventHandler(ByVal sender As Object, ByVal e As getAuthPersonForeignDetailsForCompanyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getResolutionDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getResolutionDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getForm1ADetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getForm1ADetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getSecretaryNameCompletedEventHandler(ByVal sender As Object, ByVal e As getSecretaryNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCompanyDetailsNewCompletedEventHandler(ByVal sender As Object, ByVal e As getCompanyDetailsNewCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getProposedCompanySplitDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getProposedCompanySplitDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCmpnyDtlsFor1ASharedCapitalCompletedEventHandler(ByVal sender As Object, ByVal e As getCmpnyDtlsFor1ASharedCapitalCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getNameApprovalDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getNameApprovalDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getManagerNameCompletedEventHandler(ByVal sender As Object, ByVal e As getManagerNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCompanyCinforForm1CompletedEventHandler(ByVal sender As Object, ByVal e As getCompanyCinforForm1CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCompanyDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getCompanyDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub get23CSRNDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As get23CSRNDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getStampDutyDtlsCompletedEventHandler(ByVal sender As Object, ByVal e As getStampDutyDtlsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getSRNforForm1DetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getSRNforForm1DetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCompanyDetailsGovPublicCompletedEventHandler(ByVal sender As Object, ByVal e As getCompanyDetailsGovPublicCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getSRNDetailsfor67CompletedEventHandler(ByVal sender As Object, ByVal e As getSRNDetailsfor67CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getDIN3DetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getDIN3DetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getForm68CmpnyDetailsForSrnCompletedEventHandler(ByVal sender As Object, ByVal e As getForm68CmpnyDetailsForSrnCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getProposedCINAddressCompletedEventHandler(ByVal sender As Object, ByVal e As getProposedCINAddressCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getAuthPersonBlockDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getAuthPersonBlockDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getStmpWithDocDtlsCompletedEventHandler(ByVal sender As Object, ByVal e As getStmpWithDocDtlsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCompanyCinfor1ACompletedEventHandler(ByVal sender As Object, ByVal e As getCompanyCinfor1ACompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getForeignCompanyDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getForeignCompanyDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCompanyDetailsWithNameatIncorpCompletedEventHandler(ByVal sender As Object, ByVal e As getCompanyDetailsWithNameatIncorpCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getAmalgamatedCompanyDateCompletedEventHandler(ByVal sender As Object, ByVal e As getAmalgamatedCompanyDateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getProposedCompanyNameCompletedEventHandler(ByVal sender As Object, ByVal e As getProposedCompanyNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getPymntDetailsForSrnCompletedEventHandler(ByVal sender As Object, ByVal e As getPymntDetailsForSrnCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getProposedCompanyGovDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getProposedCompanyGovDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getForeignCompanyDetailsNewCompletedEventHandler(ByVal sender As Object, ByVal e As getForeignCompanyDetailsNewCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getProposedCompanyNameWthROCCodeCompletedEventHandler(ByVal sender As Object, ByVal e As getProposedCompanyNameWthROCCodeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getCmpnyFinancialParametersCompletedEventHandler(ByVal sender As Object, ByVal e As getCmpnyFinancialParametersCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getChargeHolderWithEmailDtlsCompletedEventHandler(ByVal sender As Object, ByVal e As getChargeHolderWithEmailDtlsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getRefundSRNDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getRefundSRNDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub getProposedCompanyDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getProposedCompanyDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getSecretaryNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply values of the finished call, held as an untyped array; Result reads only index 0,
        ''' so any further elements are kept but never exposed by this class.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to the same assembly; the last three arguments are the
        ''' completion state that handlers read through the inherited Error, Cancelled and UserState
        ''' properties, which do not throw.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' VB requires the base constructor call to come first; the base stores exception,
            ' cancelled and userState, and RaiseExceptionIfNecessary consults them on every read
            ' of Result.
            MyBase.New(exception, cancelled, userState)
            ' Me. is needed because the parameter shares the field's name; without it the
            ' parameter would be assigned to itself and the field would stay Nothing. Only the
            ' array reference is stored, so later changes to that array's elements show through
            ' Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Error is checked before Cancelled: a stored exception is rethrown wrapped in a
                ' TargetInvocationException, and a cancellation with no error raises
                ' InvalidOperationException, so a handler should test Error and Cancelled before
                ' reading Result.
                Me.RaiseExceptionIfNecessary
                ' Converting Object to String goes through the VB runtime conversion, so a Nothing
                ' element comes back as Nothing; a Nothing array raises NullReferenceException and
                ' an empty one IndexOutOfRangeException, because index 0 is read unconditionally.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCompanyDetailsNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Set once by the constructor and written by no other member, so the reply seen through
        ''' Result is fixed at construction apart from changes to the array's own elements.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' userState comes back unchanged through UserState; a handler uses it to tell this
        ''' completion apart from other requests of the same operation still in flight, and it is
        ''' Nothing when none was given.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' A Nothing array is accepted here without complaint and fails only later, when Result
            ' indexes it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CompanyBlockReturnWithEmailDDto
            Get
                ' Nothing is cached: every read of Result repeats the check and the cast, so after
                ' a failure each read throws again.
                Me.RaiseExceptionIfNecessary
                ' For a class type, CType from Object is a reference cast: a Nothing element comes
                ' back as Nothing, and an element of an unrelated type raises
                ' InvalidCastException.
                Return CType(Me.results(0),CompanyBlockReturnWithEmailDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getProposedCompanySplitDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Declared as Object() so the class can hold any reply shape, leaving all typing to the
        ''' single cast in Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Worked cases: with exception Nothing, cancelled False and results {dto}, Result returns
        ''' dto; with exception e, Result throws TargetInvocationException whose InnerException is
        ''' e; with only cancelled True, it throws InvalidOperationException.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' If both an exception and cancelled True are passed, the base keeps both, and Result
            ' reports the exception because Error is checked first.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProposedCompanySplitReturnDDto
            Get
                ' The guard must run before the cast; reversing them would turn a failed call that
                ' left a Nothing array into a NullReferenceException and hide the real error.
                Me.RaiseExceptionIfNecessary
                ' Returns the ProposedCompanySplitReturnDDto object in element 0 itself, so a
                ' handler that changes its fields changes what every later read of Result returns.
                Return CType(Me.results(0),ProposedCompanySplitReturnDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCmpnyDtlsFor1ASharedCapitalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Partial allows members to be added to this class in another declaration without editing
        ''' this one; the reply array stays Private either way.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Shares the constructor shape of every event-args class here; each differs from the
        ''' others only in its name and in the type Result casts to.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CompanyBlockReturnWithEmailDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' Declares CompanyBlockReturnWithEmailDDto, the same type as
                ' getCompanyDetailsNewCompletedEventArgs and
                ' getCompanyDetailsGovPublicCompletedEventArgs, so handlers of these three
                ' operations can pass Result to the same processing code.
                Return CType(Me.results(0),CompanyBlockReturnWithEmailDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getNameApprovalDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Private with no setter anywhere, so a handler cannot replace the reply; it can only read
        ''' element 0 through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' A handler with the signature of getNameApprovalDetailsCompletedEventHandler receives an
        ''' instance of this class as e and reads the reply from it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As NameApprovalReturnDDto
            Get
                ' The exceptions thrown here leave through the handler that reads Result, so a
                ' handler that skips the Error check must catch them itself.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element passes the cast unchanged, so a handler must test Result for
                ' Nothing before using its members even when Error is Nothing and Cancelled is
                ' False.
                Return CType(Me.results(0),NameApprovalReturnDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getManagerNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Code in another assembly can handle this event and read its arguments but cannot
        ''' construct an instance itself.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The class carries DebuggerStepThrough, so stepping into Result in a debugger
                ' passes over this check and cast; watch Error and Cancelled in the handler
                ' instead.
                Me.RaiseExceptionIfNecessary
                ' Returns String like the secretary-name result; because the runtime conversion is
                ' used, a numeric element would come back as its text rather than raising
                ' InvalidCastException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCompanyCinforForm1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds exactly what the constructor was handed; this class neither validates the array's
        ''' length nor the type of its elements until Result is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CompanyBlockReturnForForm1DDto
            Get
                ' Cancelled True with no error makes Result throw InvalidOperationException here,
                ' even if the array happens to hold a value.
                Me.RaiseExceptionIfNecessary
                ' Element 0 must already be a CompanyBlockReturnForForm1DDto or a type derived
                ' from it; the cast converts nothing between reply types.
                Return CType(Me.results(0),CompanyBlockReturnForForm1DDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCompanyDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stays alive as long as the event-args object is referenced, so a handler that stores e
        ''' keeps the whole reply array alive too.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The arguments map one to one onto state: results to the field below, the rest to the
        ''' base class, with nothing derived or checked here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CompanyBlockReturnDDto
            Get
                ' Reading Result in a handler that has not checked Error lets a service failure
                ' escape from the handler as TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                ' Declares CompanyBlockReturnDDto, while three other classes here declare
                ' CompanyBlockReturnWithEmailDDto; code that switches between these operations
                ' must follow that type difference.
                Return CType(Me.results(0),CompanyBlockReturnDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class get23CSRNDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Arguments are taken as given; passing a non-Nothing exception together with a usable
        ''' results array still makes Result throw, since the error check wins.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Form23CSrnReturnDDto
            Get
                ' Runs before the cast so a failed or cancelled call never yields a half-valid
                ' Form23CSrnReturnDDto.
                Me.RaiseExceptionIfNecessary
                ' An element that is not a Form23CSrnReturnDDto raises InvalidCastException here,
                ' after the guard has already passed.
                Return CType(Me.results(0),Form23CSrnReturnDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getStampDutyDtlsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only index 0 matters to Result, so an array of length 1 is the smallest that lets Result
        ''' succeed; length 0 fails on read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Worked case: results Nothing, exception e, cancelled False still builds a valid object;
        ''' Error returns e, and Result throws TargetInvocationException before the Nothing array is
        ''' ever indexed.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As StampDutyReturnDDto
            Get
                ' Each read of Result runs this check afresh against state fixed at construction,
                ' so its outcome never changes between reads.
                Me.RaiseExceptionIfNecessary
                ' Yields the StampDutyReturnDDto instance itself, or Nothing when the call
                ' returned no object.
                Return CType(Me.results(0),StampDutyReturnDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getSRNforForm1DetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Kept untyped; the SRNdeatilsforForm1ReturnDDto type is applied only when Result casts
        ''' element 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' userState may be any object or Nothing; it is only stored and handed back, never
        ''' inspected.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SRNdeatilsforForm1ReturnDDto
            Get
                ' The exception raised for a failed call is TargetInvocationException, so a catch
                ' block must look at InnerException to find the service's own error.
                Me.RaiseExceptionIfNecessary
                ' A Nothing array here raises NullReferenceException only when Error is Nothing
                ' and Cancelled is False, since the guard above throws first otherwise.
                Return CType(Me.results(0),SRNdeatilsforForm1ReturnDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCompanyDetailsGovPublicCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One array per instance; two instances hold the same reply only when both were built from
        ''' the same array reference.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Identical in behaviour to the other company-details argument classes here; only the
        ''' operation it belongs to differs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CompanyBlockReturnWithEmailDDto
            Get
                ' Because Error is checked first, a call that failed and was also cancelled
                ' reports the failure, not the cancellation.
                Me.RaiseExceptionIfNecessary
                ' Casts to CompanyBlockReturnWithEmailDDto, so its Result can go to the same code
                ' as the other two operations declaring that type.
                Return CType(Me.results(0),CompanyBlockReturnWithEmailDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getSRNDetailsfor67CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply array of the finished call; the numeric part of this class's name is used as it
        ''' stands and implies nothing about the array's size.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The completion state passed here is all Result ever consults; nothing on this object
        ''' changes after construction.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SRNDetails67ReturnDDto
            Get
                ' A handler that only needs Error or UserState can read them without this guard,
                ' which runs only when Result is read.
                Me.RaiseExceptionIfNecessary
                ' Returns SRNDetails67ReturnDDto from element 0, or raises InvalidCastException if
                ' that element is of an unrelated type.
                Return CType(Me.results(0),SRNDetails67ReturnDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getDIN3DetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply for the DIN3 details operation; its element 0 is expected to be a
        ''' DIN3ReturnDto or Nothing.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Follows the same rule as the other constructors here: base state first, then the reply
        ''' array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As DIN3ReturnDto
            Get
                ' A handler can avoid these exceptions by reading Result only when Error is
                ' Nothing and Cancelled is False.
                Me.RaiseExceptionIfNecessary
                ' DIN3ReturnDto is used as it stands; Result hands back the object in element 0
                ' unchanged.
                Return CType(Me.results(0),DIN3ReturnDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getForm68CmpnyDetailsForSrnCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the array given to the constructor; indexing happens only inside Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Accepts any combination of arguments without validation; consistency of error,
        ''' cancellation and reply is left to whoever constructs the object.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CmpnyDetailsForSrnReturnDDto
            Get
                ' Throws before the cast, so the cast below only ever runs for a call that
                ' completed without error or cancellation.
                Me.RaiseExceptionIfNecessary
                ' Returns CmpnyDetailsForSrnReturnDDto; a Nothing element is returned as Nothing
                ' rather than raising an exception.
                Return CType(Me.results(0),CmpnyDetailsForSrnReturnDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getProposedCINAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply for the proposed CIN address operation, untyped until Result casts it.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' userState is returned through UserState exactly as passed, letting one handler serve
        ''' several outstanding requests.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProposedCINAddReturnDDto
            Get
                ' Same guard as every Result here: stored error first, then cancellation, and only
                ' then the cast.
                Me.RaiseExceptionIfNecessary
                ' Returns the ProposedCINAddReturnDDto in element 0, or raises
                ' InvalidCastException for an element of an unrelated type.
                Return CType(Me.results(0),ProposedCINAddReturnDDto)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getAuthPersonBlockDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Untyped reply array for the authorised persons block operation; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Like every constructor here, it neither copies nor checks the array, so its length and
        ''' contents are the caller's responsibility.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AuthorisedPersonsBlockReturnDDto
            Get
                ' A failed call surfaces as TargetInvocationException from this line, with the
                ' original error as InnerException.
                Me.RaiseExceptionIfNecessary
                ' Returns AuthorisedPersonsBlockReturnDDto from element 0, Nothing when that
                ' element is Nothing, and raises IndexOutOfRangeException if the array is empty.
                Return CType(Me.results(0),AuthorisedPersonsBlockReturnDDto)
            End Get
        End Property
    End Class
    
End Namespace
