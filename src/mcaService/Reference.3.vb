Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace mcaService
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getStmpWithDocDtlsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the service's answer array as passed to the constructor. Result reads element 0
        ''' and converts it to the declared type.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in the same assembly can create these arguments. The base
        ''' class keeps exception, cancelled and userState and exposes them as Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Visual Basic requires the base constructor call to come first, so Error, Cancelled
            ' and UserState are set before the answer array is stored.
            MyBase.New(exception, cancelled, userState)
            ' Only the array reference is stored, not a copy. If the creator changes the array's
            ' contents later, Result sees the change.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As StmpWithDocReturnDDto
            Get
                ' Runs on every read of Result, before the array is touched. If Error is set, it
                ' throws a TargetInvocationException whose InnerException is that error. If
                ' Cancelled is True, it throws InvalidOperationException. A handler that must not
                ' throw should test Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' For a class type, CType from Object is a plain reference cast. An element of
                ' another type raises InvalidCastException, and a Nothing element comes back as
                ' Nothing.
                Return CType(Me.results(0),StmpWithDocReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCompanyCinfor1ACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same single-slot layout as the other wrappers. Result reads index 0 of this array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A non-Nothing exception passed here makes every later read of Result throw instead
            ' of returning element 0.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Nothing is cached, so each read repeats the error check and the cast. Reading Result
        ''' twice from a failed call throws twice.
        ''' </summary>
        Public ReadOnly Property Result() As CompanyBlockReturnName1AtDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' If results was Nothing, a successful call still fails here with
                ' NullReferenceException on the index. An empty array gives
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),CompanyBlockReturnName1AtDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getForeignCompanyDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the answer array unchanged. The base class, not this field, holds the error and
        ''' cancellation state.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The wrapper never changes after construction, so every reader of the same instance
            ' gets the same Result or the same exception.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CompanyBlockReturnDDto
            Get
                ' Worked case: if Error holds exception X and Cancelled is False, this throws a
                ' TargetInvocationException whose InnerException is X, and the next line never
                ' runs.
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 typed as CompanyBlockReturnDDto.
                ' getChargeHolderBlockDtlsCompletedEventArgs returns this same type.
                Return CType(Me.results(0),CompanyBlockReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCompanyDetailsWithNameatIncorpCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the name-at-incorporation company lookup. It is read at index 0 only
        ''' through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the four values in the same order as every other wrapper here: answer array,
        ''' error, cancellation flag, caller's state object.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CompanyBlockReturnWithNameAtIncorpDDto
            Get
                ' When both an error and cancellation are present, the error wins, because it is
                ' checked first and throws a TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                ' Element 0 must be a CompanyBlockReturnWithNameAtIncorpDDto or Nothing. Any other
                ' object raises InvalidCastException.
                Return CType(Me.results(0),CompanyBlockReturnWithNameAtIncorpDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getAmalgamatedCompanyDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array for the amalgamated company lookup, stored without inspection. Its
        ''' length is not checked at construction.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState passes straight through to the base class, so a caller can tell apart
            ' several outstanding requests that share one handler.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AmalgamatedCompanyBlockReturnDDto
            Get
                ' Throws before reading, so element 0 is never inspected when the call failed or
                ' was cancelled, even if the array holds a value.
                Me.RaiseExceptionIfNecessary
                ' Returns the stored object itself, typed as AmalgamatedCompanyBlockReturnDDto,
                ' with no copy made.
                Return CType(Me.results(0),AmalgamatedCompanyBlockReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getProposedCompanyNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array whose element 0 is returned as text by Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference. Nothing is also accepted and is only noticed when Result
            ' indexes it.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns a String instead of a structured object. Callers get text and must parse it
        ''' themselves if it carries more than one value.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CType to String uses the Visual Basic runtime conversion, not a bare cast. A
                ' boxed number or Boolean in element 0 becomes text, Nothing stays Nothing, and
                ' other object types raise InvalidCastException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getPymntDetailsForSrnCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the payment lookup answer. Result returns element 0 as the payment detail object.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The cancelled flag recorded here is what makes Result throw
            ' InvalidOperationException later, whatever the array holds.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PymntDetailForSrnReturnDDto
            Get
                ' A handler cannot read a partial result from a failed payment lookup. This check
                ' throws before any element is returned.
                Me.RaiseExceptionIfNecessary
                ' Same reference cast as the other structured wrappers. A mismatched element type
                ' surfaces here as InvalidCastException, not at construction.
                Return CType(Me.results(0),PymntDetailForSrnReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getProposedCompanyGovDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the proposed company government details. Element 0 carries a
        ''' PrpsdCmpnyReturnGovPubDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState stay available on the base class even when Result
            ' would throw. A handler can read them without triggering an exception.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PrpsdCmpnyReturnGovPubDDto
            Get
                ' Keeps the rule that Result is only readable after success: any stored error or
                ' cancellation turns the read into an exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PrpsdCmpnyReturnGovPubDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getForeignCompanyDetailsNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the answer for the newer foreign company lookup, which returns a type with an
        ''' email-bearing shape.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Declared as CompanyBlockReturnWithEmailDDto, the same type that
        ''' getChargeHolderWithEmailDtlsCompletedEventArgs returns. Code handling that type can
        ''' serve both answers.
        ''' </summary>
        Public ReadOnly Property Result() As CompanyBlockReturnWithEmailDDto
            Get
                ' This guard fires on every access. Caching Result in a local after one successful
                ' read avoids repeated checks.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CompanyBlockReturnWithEmailDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getProposedCompanyNameWthROCCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array whose element 0 is a ProposedCompanyWithRocCodeReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as is. The array's length and element types are not checked until Result
            ' runs.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ProposedCompanyWithRocCodeReturnDDto
            Get
                ' If the request was cancelled, this throws InvalidOperationException rather than
                ' returning Nothing, so cancellation is never mistaken for an empty answer.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ProposedCompanyWithRocCodeReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCmpnyFinancialParametersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the financial parameters answer. Element 0 is cast to FinancialParameterReturnDDto
        ''' when read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference unchanged. Later elements, if any, are never read by
            ' Result.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As FinancialParameterReturnDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element comes back as Nothing after a successful call, so callers
                ' should test for Nothing before using the object's members.
                Return CType(Me.results(0),FinancialParameterReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getChargeHolderWithEmailDtlsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the charge holder lookup that includes email details.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Shares its return type with the foreign company lookup above, although the two come from
        ''' different requests.
        ''' </summary>
        Public ReadOnly Property Result() As CompanyBlockReturnWithEmailDDto
            Get
                ' Only a successful, uncancelled call gets past this line. Failures surface as
                ' exceptions from this property getter.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CompanyBlockReturnWithEmailDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getRecvrMangrDtlsForPANCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the receiver manager answer for a PAN-based request. Element 0 holds the result
        ''' object.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' ReceiverManagerReturnDDto is also the type getReceiverManagerDetailsCompletedEventArgs
        ''' returns, so both lookups produce the same shape.
        ''' </summary>
        Public ReadOnly Property Result() As ReceiverManagerReturnDDto
            Get
                ' Reading Result from a failed request raises TargetInvocationException. The
                ' original error is in InnerException, not in the top-level exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReceiverManagerReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getChargeHolderDtlsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for charge holder details. Unlike the block variant, it is typed as
        ''' CompanyReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor stores the error as given. Any exception object, including one
            ' from inside the runtime, is kept until Result is read.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CompanyReturnDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to CompanyReturnDDto, the same type
                ' getCompanySplitDetailsCompletedEventArgs returns.
                Return CType(Me.results(0),CompanyReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getChrgHolderAddressWitCondCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the answer to a conditional charge holder address request. Element 0 is a
        ''' ChrgHolderReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ChrgHolderReturnDDto
            Get
                ' Cancellation is detected here, not in the constructor, so building the wrapper
                ' never throws even for a cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Returns the same type as getChrgHolderDetailsCompletedEventArgs. Either answer
                ' can feed one handler.
                Return CType(Me.results(0),ChrgHolderReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getAuthPersonForeignDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the foreign authorised person lookup.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' AuthorisedPersonsReturnDDto is shared with the Indian and per-company authorised person
        ''' wrappers, so all three produce the same structure.
        ''' </summary>
        Public ReadOnly Property Result() As AuthorisedPersonsReturnDDto
            Get
                ' The exception thrown here wraps the stored error rather than rethrowing it.
                ' Catch blocks must look at InnerException to find the original.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AuthorisedPersonsReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getDirectorDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the single-director answer. Element 0 is cast to DirectorReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DirectorReturnDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' An element of the list type DirectorListReturnDDto would not pass this cast. The
                ' two director lookups are not interchangeable.
                Return CType(Me.results(0),DirectorReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCompanyNameListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array whose element 0 is itself an array of strings.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns a String array. An empty array and Nothing are different outcomes, and callers
        ''' should handle both.
        ''' </summary>
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' A plain array cast with no element-by-element conversion. The caller receives
                ' the stored array itself, so changing its items changes what later reads of
                ' Result return.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getReceiverManagerDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the receiver manager details answer, stored without validation.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReceiverManagerReturnDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' Same target type as the PAN-based receiver manager lookup. The cast fails only
                ' if element 0 is some other type.
                Return CType(Me.results(0),ReceiverManagerReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getChangedNameWithNameatIncorpCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the changed-name lookup that includes the name at incorporation.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The return type name ends in Dto rather than DDto, unlike its neighbours. It is still
        ''' taken from element 0 in the same way.
        ''' </summary>
        Public ReadOnly Property Result() As CompanyNameChangeBlockReturnatIncorpDto
            Get
                ' Guards the typed read: with a stored error or cancellation, the cast below never
                ' runs.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CompanyNameChangeBlockReturnatIncorpDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCompanyDirectorDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the company director list answer. Element 0 is a DirectorListReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DirectorListReturnDDto
            Get
                ' Each call to the getter checks again, so a handler that reads Result in a loop
                ' pays for the check and the cast every time.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DirectorListReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getDirectorNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array whose element 0 is returned as text by Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Uses the runtime String conversion. A Nothing element gives Nothing, so an empty
                ' string is distinct from a missing answer.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getReceiverManagerBlockDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the receiver manager block answer as an array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' ReceiverManagerBlockReturnDDto is also returned by
        ''' getRecvrMangrBlockDtlsForPANCompletedEventArgs.
        ''' </summary>
        Public ReadOnly Property Result() As ReceiverManagerBlockReturnDDto
            Get
                ' Keeps the failure and cancellation rules identical to every other wrapper here,
                ' so handler error logic can be shared.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReceiverManagerBlockReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getSignatoryNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array whose element 0 is converted to String by Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Text comes from the Visual Basic conversion of element 0. Only Nothing, strings
                ' and convertible primitives get through without an exception.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getChangedNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the changed-name answer. Result returns its first element as a String.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws for failure or cancellation before any String conversion is attempted.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getForm32DINDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the Form32DIN lookup, with element 0 holding a Form32DINDtlsReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Form32DINDtlsReturnDDto
            Get
                ' Cancelled takes effect only if Error is Nothing. When both are set, the caller
                ' sees the wrapped error instead.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Form32DINDtlsReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getChargeDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the charge details answer without inspecting it.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ChargeReturnDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast to ChargeReturnDDto. An element of another type raises InvalidCastException
                ' inside this getter, not in the constructor.
                Return CType(Me.results(0),ChargeReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCLSSSRNDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the CLSSSRN lookup, with element 0 holding a ClssSrnReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClssSrnReturnDDto
            Get
                ' No result can be read from a failed or cancelled call, so the caller must handle
                ' the exception thrown here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClssSrnReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getRecvrMangrBlockDtlsForPANCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the PAN-based receiver manager block answer.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReceiverManagerBlockReturnDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' Same return type as getReceiverManagerBlockDetailsCompletedEventArgs. A handler
                ' typed on that class can process both.
                Return CType(Me.results(0),ReceiverManagerBlockReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getChargeHolderBlockDtlsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the charge holder block lookup.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CompanyBlockReturnDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' Shares CompanyBlockReturnDDto with the foreign company details wrapper.
                Return CType(Me.results(0),CompanyBlockReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getDINDetailsNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the DINDetailsNew answer. Element 0 is cast to DINDtlsNewReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DINDtlsNewReturnDDto
            Get
                ' The error check always runs before indexing, so a Nothing array from a failed
                ' call surfaces as the wrapped error, not NullReferenceException.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DINDtlsNewReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCAODetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the CAO lookup, with element 0 holding a CAOBlockReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CAOBlockReturnDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the stored instance, so changes a handler makes to the returned object
                ' are seen by later readers of Result.
                Return CType(Me.results(0),CAOBlockReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCompanySplitDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the company split answer, cast on read to CompanyReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CompanyReturnDDto
            Get
                ' Reading Result is the point where failures become exceptions. Code that only
                ' logs UserState can skip this property and avoid them.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CompanyReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getChrgHolderDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the charge holder details lookup.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ChrgHolderReturnDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns ChrgHolderReturnDDto, matching the conditional address wrapper above.
                Return CType(Me.results(0),ChrgHolderReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getAuthPersonIndianDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the Indian authorised person answer. It shares its return type with the two
        ''' foreign lookups.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AuthorisedPersonsReturnDDto
            Get
                ' Throws before returning, so an AuthorisedPersonsReturnDDto is only ever handed
                ' out from a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AuthorisedPersonsReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getForm1AddressDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the Form1 address lookup.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CompanyBlockReturnAddressDtls
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast to CompanyBlockReturnAddressDtls, the only wrapper here whose return type
                ' has no Dto suffix. It uses the same reference cast as the rest.
                Return CType(Me.results(0),CompanyBlockReturnAddressDtls)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getAuthPersonForeignDetailsForCompanyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the per-company foreign authorised person answer.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AuthorisedPersonsReturnDDto
            Get
                ' The same exception rules apply as for the other authorised person wrappers, so
                ' one handler can serve all three.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AuthorisedPersonsReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getResolutionDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the resolution lookup, with element 0 holding a ResolutionReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ResolutionReturnDDto
            Get
                ' A cancelled resolution request throws InvalidOperationException here instead of
                ' returning a partial answer.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ResolutionReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getForm1ADetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the Form1A details answer. Element 0 is cast to Form1ADtlsReturnDDto.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Form1ADtlsReturnDDto
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 must be a Form1ADtlsReturnDDto or Nothing. The related Form1 address
                ' answer uses a different type and would fail this cast.
                Return CType(Me.results(0),Form1ADtlsReturnDDto)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getRefundSRNDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Answer array for the refund SRN lookup.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RefundSrnReturnDDto
            Get
                ' Last of the wrappers, with the same contract as the rest: an exception on
                ' failure or cancellation, otherwise element 0.
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as a RefundSrnReturnDDto. A Nothing element passes through as
                ' Nothing.
                Return CType(Me.results(0),RefundSrnReturnDDto)
            End Get
        End Property
    End Class
    
End Namespace
