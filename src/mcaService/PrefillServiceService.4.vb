Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace mcaService
    
    Partial Public Class PrefillServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Runs when an asynchronous getStmpWithDocDtls call finishes. InvokeAsync hands it the
        ''' outcome as a plain Object, and this sub turns that outcome into the typed public event.
        ''' </summary>
        Private Sub OngetStmpWithDocDtlsOperationCompleted(ByVal arg As Object)
            ' The event's hidden backing field is Nothing while no handler is attached. In that
            ' case the cast and the event-args allocation are skipped, so a reply nobody listens
            ' to is dropped silently, even when it carries an error.
            If (Not (Me.getStmpWithDocDtlsCompletedEvent) Is Nothing) Then
                ' The cast always succeeds because this sub is only ever registered as the
                ' InvokeAsync callback, and InvokeAsync always passes InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied across unchanged. Handlers
                ' therefore have to check Error and Cancelled before they read the result. The
                ' userState object given when the call started comes back here, which is how
                ' overlapping calls are told apart.
                RaiseEvent getStmpWithDocDtlsCompleted(Me, New getStmpWithDocDtlsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCompanyCinfor1A(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getCompanyCinfor1AReturn", IsNullable:=true)> CompanyBlockReturnName1AtDDto
            ' Blocks the calling thread until the service replies. On a Windows Forms UI thread
            ' that freezes the form for the whole round trip. Invoke finds the SOAP mapping by
            ' looking up the method whose name matches the string, so the string must equal this
            ' function's name. A SOAP fault is thrown as a SoapException rather than returned as
            ' Nothing.
            Dim results() As Object = Me.Invoke("getCompanyCinfor1A", New Object() {strCompanyID})
            ' There are no ByRef parameters, so the results array has exactly one entry, the
            ' deserialized return element. Index 0 is therefore the whole answer. A nil return
            ' element arrives as Nothing, and callers filling form fields must handle that case.
            Return CType(results(0),CompanyBlockReturnName1AtDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getCompanyCinfor1AAsync(ByVal strCompanyID As String)
            ' Passes Nothing as userState. That works while only one getCompanyCinfor1A request is
            ' pending, but if several overlap their handlers cannot tell the replies apart.
            Me.getCompanyCinfor1AAsync(strCompanyID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getCompanyCinfor1AAsync(ByVal strCompanyID As String, ByVal userState As Object)
            ' The completion delegate is built on first use and cached in this field. Every later
            ' asynchronous call for this operation reuses the same instance.
            If (Me.getCompanyCinfor1AOperationCompleted Is Nothing) Then
                Me.getCompanyCinfor1AOperationCompleted = AddressOf Me.OngetCompanyCinfor1AOperationCompleted
            End If
            ' Returns at once without waiting for the service. The reply goes to the cached
            ' callback through the synchronization context captured at call time. On a Windows
            ' Forms thread the completed event therefore runs on the UI thread, and handlers may
            ' update controls directly.
            Me.InvokeAsync("getCompanyCinfor1A", New Object() {strCompanyID}, Me.getCompanyCinfor1AOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Same relay pattern as the other completion callbacks. Only the event and its typed
        ''' event-args class differ.
        ''' </summary>
        Private Sub OngetCompanyCinfor1AOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCompanyCinfor1ACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The new event-args object wraps the raw results array. Handlers get the
                ' getCompanyCinfor1A reply through it instead of indexing the array themselves.
                RaiseEvent getCompanyCinfor1ACompleted(Me, New getCompanyCinfor1ACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getForeignCompanyDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getForeignCompanyDetailsReturn", IsNullable:=true)> CompanyBlockReturnDDto
            ' Takes the same strCompanyID input as getForeignCompanyDetailsNew but returns
            ' CompanyBlockReturnDDto, not CompanyBlockReturnWithEmailDDto. Callers must pick the
            ' operation whose result type their form code expects.
            Dim results() As Object = Me.Invoke("getForeignCompanyDetails", New Object() {strCompanyID})
            ' XmlSerializer builds the reply from the declared return type, so results(0) is
            ' either a CompanyBlockReturnDDto or Nothing. An InvalidCastException is not expected
            ' here.
            Return CType(results(0),CompanyBlockReturnDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getForeignCompanyDetailsAsync(ByVal strCompanyID As String)
            ' Single-argument convenience overload. Its reply carries a Nothing UserState in
            ' getForeignCompanyDetailsCompleted.
            Me.getForeignCompanyDetailsAsync(strCompanyID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getForeignCompanyDetailsAsync(ByVal strCompanyID As String, ByVal userState As Object)
            ' The field is only ever assigned here, once. After that, repeated calls share one
            ' delegate that points at this instance's callback.
            If (Me.getForeignCompanyDetailsOperationCompleted Is Nothing) Then
                Me.getForeignCompanyDetailsOperationCompleted = AddressOf Me.OngetForeignCompanyDetailsOperationCompleted
            End If
            ' The operation name string must match the synchronous function exactly. If the
            ' function is renamed without updating this string, the lookup fails at run time, not
            ' at compile time.
            Me.InvokeAsync("getForeignCompanyDetails", New Object() {strCompanyID}, Me.getForeignCompanyDetailsOperationCompleted, userState)
        End Sub

        Private Sub OngetForeignCompanyDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getForeignCompanyDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the thread of the synchronization context captured when the call
                ' started, which is not necessarily the thread that is current now.
                RaiseEvent getForeignCompanyDetailsCompleted(Me, New getForeignCompanyDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCompanyDetailsWithNameatIncorp(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getCompanyDetailsWithNameatIncorpReturn", IsNullable:=true)> CompanyBlockReturnWithNameAtIncorpDDto
            ' Sends the same company identifier as getCompanyCinfor1A and
            ' getForeignCompanyDetails. The server distinguishes these calls only by operation
            ' name, and each returns its own result type.
            Dim results() As Object = Me.Invoke("getCompanyDetailsWithNameatIncorp", New Object() {strCompanyID})
            ' As with the other lookups, a nil reply element yields Nothing rather than an empty
            ' CompanyBlockReturnWithNameAtIncorpDDto.
            Return CType(results(0),CompanyBlockReturnWithNameAtIncorpDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getCompanyDetailsWithNameatIncorpAsync(ByVal strCompanyID As String)
            ' Forwards to the two-argument overload so that both overloads share one code path.
            Me.getCompanyDetailsWithNameatIncorpAsync(strCompanyID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getCompanyDetailsWithNameatIncorpAsync(ByVal strCompanyID As String, ByVal userState As Object)
            If (Me.getCompanyDetailsWithNameatIncorpOperationCompleted Is Nothing) Then
                ' Binds the callback to Me. The callback raises the event on this client instance,
                ' so each client object only notifies handlers attached to that same object.
                Me.getCompanyDetailsWithNameatIncorpOperationCompleted = AddressOf Me.OngetCompanyDetailsWithNameatIncorpOperationCompleted
            End If
            ' The parameter is packed into a one-element Object array in the same order as the
            ' synchronous call. The server reads it by position as the operation's only request
            ' element.
            Me.InvokeAsync("getCompanyDetailsWithNameatIncorp", New Object() {strCompanyID}, Me.getCompanyDetailsWithNameatIncorpOperationCompleted, userState)
        End Sub

        Private Sub OngetCompanyDetailsWithNameatIncorpOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCompanyDetailsWithNameatIncorpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers attached after this point do not receive this reply. The backing field
                ' is read once, inside the If, before the event is raised.
                RaiseEvent getCompanyDetailsWithNameatIncorpCompleted(Me, New getCompanyDetailsWithNameatIncorpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAmalgamatedCompanyDate(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getAmalgamatedCompanyDateReturn", IsNullable:=true)> AmalgamatedCompanyBlockReturnDDto
            ' Returns an AmalgamatedCompanyBlockReturnDDto for the given strCompanyID. A SOAP
            ' fault is thrown here, whereas the asynchronous variant reports it through the Error
            ' property of the completed event instead.
            Dim results() As Object = Me.Invoke("getAmalgamatedCompanyDate", New Object() {strCompanyID})
            ' The direct cast from Object succeeds for either the declared type or Nothing. With
            ' Option Strict Off, no compile-time type check guards this line.
            Return CType(results(0),AmalgamatedCompanyBlockReturnDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getAmalgamatedCompanyDateAsync(ByVal strCompanyID As String)
            ' Calls the full overload with a Nothing userState.
            Me.getAmalgamatedCompanyDateAsync(strCompanyID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getAmalgamatedCompanyDateAsync(ByVal strCompanyID As String, ByVal userState As Object)
            If (Me.getAmalgamatedCompanyDateOperationCompleted Is Nothing) Then
                Me.getAmalgamatedCompanyDateOperationCompleted = AddressOf Me.OngetAmalgamatedCompanyDateOperationCompleted
            End If
            ' If the service faults, nothing is thrown to the caller of this sub. The exception
            ' travels to the completed event in the Error argument.
            Me.InvokeAsync("getAmalgamatedCompanyDate", New Object() {strCompanyID}, Me.getAmalgamatedCompanyDateOperationCompleted, userState)
        End Sub

        Private Sub OngetAmalgamatedCompanyDateOperationCompleted(ByVal arg As Object)
            If (Not (Me.getAmalgamatedCompanyDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getAmalgamatedCompanyDateCompleted with the same four fields the service
                ' reported. Nothing is filtered or retried.
                RaiseEvent getAmalgamatedCompanyDateCompleted(Me, New getAmalgamatedCompanyDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProposedCompanyName(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strForm1ASRN As String) As <System.Xml.Serialization.XmlElementAttribute("getProposedCompanyNameReturn", IsNullable:=true)> String
            ' Unlike the other lookups, this one takes strForm1ASRN and returns a bare String
            ' instead of a result object. IsNullable on the parameter means Nothing is sent as an
            ' explicit nil element rather than left out of the request.
            Dim results() As Object = Me.Invoke("getProposedCompanyName", New Object() {strForm1ASRN})
            ' A nil return element yields Nothing, not an empty string. Callers should test for
            ' Nothing before using the name.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getProposedCompanyNameAsync(ByVal strForm1ASRN As String)
            ' Starts the proposed-name lookup with no userState to match against the reply.
            Me.getProposedCompanyNameAsync(strForm1ASRN, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getProposedCompanyNameAsync(ByVal strForm1ASRN As String, ByVal userState As Object)
            If (Me.getProposedCompanyNameOperationCompleted Is Nothing) Then
                Me.getProposedCompanyNameOperationCompleted = AddressOf Me.OngetProposedCompanyNameOperationCompleted
            End If
            ' The reply is a single String, which arrives through getProposedCompanyNameCompleted
            ' once the service answers.
            Me.InvokeAsync("getProposedCompanyName", New Object() {strForm1ASRN}, Me.getProposedCompanyNameOperationCompleted, userState)
        End Sub

        Private Sub OngetProposedCompanyNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.getProposedCompanyNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The userState passed to getProposedCompanyNameAsync comes back here unchanged,
                ' so callers can tie each returned name to the request that produced it.
                RaiseEvent getProposedCompanyNameCompleted(Me, New getProposedCompanyNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPymntDetailsForSrn(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strSRN As String) As <System.Xml.Serialization.XmlElementAttribute("getPymntDetailsForSrnReturn", IsNullable:=true)> PymntDetailForSrnReturnDDto
            ' Keyed by strSRN rather than a company identifier. Returns a
            ' PymntDetailForSrnReturnDDto, or throws SoapException on a service fault.
            Dim results() As Object = Me.Invoke("getPymntDetailsForSrn", New Object() {strSRN})
            ' One-element results array, so index 0 holds the payment-details object or Nothing.
            Return CType(results(0),PymntDetailForSrnReturnDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getPymntDetailsForSrnAsync(ByVal strSRN As String)
            ' Nothing is passed as userState, so the completed handler receives a Nothing
            ' UserState for requests started through this overload.
            Me.getPymntDetailsForSrnAsync(strSRN, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getPymntDetailsForSrnAsync(ByVal strSRN As String, ByVal userState As Object)
            If (Me.getPymntDetailsForSrnOperationCompleted Is Nothing) Then
                Me.getPymntDetailsForSrnOperationCompleted = AddressOf Me.OngetPymntDetailsForSrnOperationCompleted
            End If
            ' Non-blocking counterpart of getPymntDetailsForSrn. Several requests may be in flight
            ' at once, each reporting separately through the event.
            Me.InvokeAsync("getPymntDetailsForSrn", New Object() {strSRN}, Me.getPymntDetailsForSrnOperationCompleted, userState)
        End Sub

        Private Sub OngetPymntDetailsForSrnOperationCompleted(ByVal arg As Object)
            If (Not (Me.getPymntDetailsForSrnCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised once per completed request, in whatever order the replies arrive.
                ' Handlers should not assume replies come back in call order.
                RaiseEvent getPymntDetailsForSrnCompleted(Me, New getPymntDetailsForSrnCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProposedCompanyGovDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strForm1ARefNo As String) As <System.Xml.Serialization.XmlElementAttribute("getProposedCompanyGovDetailsReturn", IsNullable:=true)> PrpsdCmpnyReturnGovPubDDto
            ' Takes strForm1ARefNo, a different input from the strForm1ASRN used by
            ' getProposedCompanyName. The value must match what this operation expects, because
            ' the compiler cannot tell the two string keys apart.
            Dim results() As Object = Me.Invoke("getProposedCompanyGovDetails", New Object() {strForm1ARefNo})
            ' Returns a PrpsdCmpnyReturnGovPubDDto, or Nothing when the reply element is nil.
            Return CType(results(0),PrpsdCmpnyReturnGovPubDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getProposedCompanyGovDetailsAsync(ByVal strForm1ARefNo As String)
            ' Convenience overload that omits the userState.
            Me.getProposedCompanyGovDetailsAsync(strForm1ARefNo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getProposedCompanyGovDetailsAsync(ByVal strForm1ARefNo As String, ByVal userState As Object)
            If (Me.getProposedCompanyGovDetailsOperationCompleted Is Nothing) Then
                Me.getProposedCompanyGovDetailsOperationCompleted = AddressOf Me.OngetProposedCompanyGovDetailsOperationCompleted
            End If
            ' Request and reply handling match the synchronous call. Only the delivery differs:
            ' the result comes through getProposedCompanyGovDetailsCompleted.
            Me.InvokeAsync("getProposedCompanyGovDetails", New Object() {strForm1ARefNo}, Me.getProposedCompanyGovDetailsOperationCompleted, userState)
        End Sub

        Private Sub OngetProposedCompanyGovDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getProposedCompanyGovDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Guarded by the handler check above, so the event-args object is built only when
                ' at least one handler is attached.
                RaiseEvent getProposedCompanyGovDetailsCompleted(Me, New getProposedCompanyGovDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getForeignCompanyDetailsNew(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getForeignCompanyDetailsNewReturn", IsNullable:=true)> CompanyBlockReturnWithEmailDDto
            ' Returns CompanyBlockReturnWithEmailDDto, the same type that
            ' getChargeHolderWithEmailDtls returns. Shared code can therefore read the result of
            ' either lookup.
            Dim results() As Object = Me.Invoke("getForeignCompanyDetailsNew", New Object() {strCompanyID})
            ' The unwrap is identical to the other lookups: index 0 of a one-element array.
            Return CType(results(0),CompanyBlockReturnWithEmailDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getForeignCompanyDetailsNewAsync(ByVal strCompanyID As String)
            ' Starts the lookup with a Nothing userState.
            Me.getForeignCompanyDetailsNewAsync(strCompanyID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getForeignCompanyDetailsNewAsync(ByVal strCompanyID As String, ByVal userState As Object)
            If (Me.getForeignCompanyDetailsNewOperationCompleted Is Nothing) Then
                Me.getForeignCompanyDetailsNewOperationCompleted = AddressOf Me.OngetForeignCompanyDetailsNewOperationCompleted
            End If
            ' The operation name is repeated as a string literal, separate from the synchronous
            ' function's name. Both must stay in step.
            Me.InvokeAsync("getForeignCompanyDetailsNew", New Object() {strCompanyID}, Me.getForeignCompanyDetailsNewOperationCompleted, userState)
        End Sub

        Private Sub OngetForeignCompanyDetailsNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.getForeignCompanyDetailsNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Delivers the reply to handlers of getForeignCompanyDetailsNewCompleted. They
                ' must check Error before reading the result.
                RaiseEvent getForeignCompanyDetailsNewCompleted(Me, New getForeignCompanyDetailsNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProposedCompanyNameWthROCCode(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strForm1ARefNo As String) As <System.Xml.Serialization.XmlElementAttribute("getProposedCompanyNameWthROCCodeReturn", IsNullable:=true)> ProposedCompanyWithRocCodeReturnDDto
            ' Keyed by strForm1ARefNo, like getProposedCompanyGovDetails, but returns a
            ' ProposedCompanyWithRocCodeReturnDDto. This gives a richer answer than
            ' getProposedCompanyName, which returns only a String.
            Dim results() As Object = Me.Invoke("getProposedCompanyNameWthROCCode", New Object() {strForm1ARefNo})
            ' A nil reply element yields Nothing, so callers reading fields of the result must
            ' guard against it.
            Return CType(results(0),ProposedCompanyWithRocCodeReturnDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getProposedCompanyNameWthROCCodeAsync(ByVal strForm1ARefNo As String)
            ' Forwards with Nothing as userState.
            Me.getProposedCompanyNameWthROCCodeAsync(strForm1ARefNo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getProposedCompanyNameWthROCCodeAsync(ByVal strForm1ARefNo As String, ByVal userState As Object)
            If (Me.getProposedCompanyNameWthROCCodeOperationCompleted Is Nothing) Then
                Me.getProposedCompanyNameWthROCCodeOperationCompleted = AddressOf Me.OngetProposedCompanyNameWthROCCodeOperationCompleted
            End If
            ' Returns immediately, and the result arrives later through
            ' getProposedCompanyNameWthROCCodeCompleted.
            Me.InvokeAsync("getProposedCompanyNameWthROCCode", New Object() {strForm1ARefNo}, Me.getProposedCompanyNameWthROCCodeOperationCompleted, userState)
        End Sub

        Private Sub OngetProposedCompanyNameWthROCCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getProposedCompanyNameWthROCCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers attached to getProposedCompanyNameWthROCCodeCompleted receive the
                ' userState given when the call started.
                RaiseEvent getProposedCompanyNameWthROCCodeCompleted(Me, New getProposedCompanyNameWthROCCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCmpnyFinancialParameters(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCmpnyId As String) As <System.Xml.Serialization.XmlElementAttribute("getCmpnyFinancialParametersReturn", IsNullable:=true)> FinancialParameterReturnDDto
            ' Takes strCmpnyId and returns a FinancialParameterReturnDDto. The call blocks until
            ' the reply is deserialized or a fault is thrown.
            Dim results() As Object = Me.Invoke("getCmpnyFinancialParameters", New Object() {strCmpnyId})
            ' Index 0 holds the deserialized FinancialParameterReturnDDto, or Nothing for a nil
            ' reply element.
            Return CType(results(0),FinancialParameterReturnDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getCmpnyFinancialParametersAsync(ByVal strCmpnyId As String)
            Me.getCmpnyFinancialParametersAsync(strCmpnyId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getCmpnyFinancialParametersAsync(ByVal strCmpnyId As String, ByVal userState As Object)
            ' Lazily creates and caches the callback delegate. Without this check the field would
            ' stay Nothing, and InvokeAsync would have no callback to report completion through.
            If (Me.getCmpnyFinancialParametersOperationCompleted Is Nothing) Then
                Me.getCmpnyFinancialParametersOperationCompleted = AddressOf Me.OngetCmpnyFinancialParametersOperationCompleted
            End If
            Me.InvokeAsync("getCmpnyFinancialParameters", New Object() {strCmpnyId}, Me.getCmpnyFinancialParametersOperationCompleted, userState)
        End Sub

        Private Sub OngetCmpnyFinancialParametersOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCmpnyFinancialParametersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed completion event for getCmpnyFinancialParameters with the
                ' service's results unchanged.
                RaiseEvent getCmpnyFinancialParametersCompleted(Me, New getCmpnyFinancialParametersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChargeHolderWithEmailDtls(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strChargeID As String) As <System.Xml.Serialization.XmlElementAttribute("getChargeHolderWithEmailDtlsReturn", IsNullable:=true)> CompanyBlockReturnWithEmailDDto
            ' Keyed by strChargeID rather than a company identifier, yet it returns the same
            ' CompanyBlockReturnWithEmailDDto as getForeignCompanyDetailsNew.
            Dim results() As Object = Me.Invoke("getChargeHolderWithEmailDtls", New Object() {strChargeID})
            ' As elsewhere, the cast unwraps the one-element results array and passes Nothing
            ' through unchanged.
            Return CType(results(0),CompanyBlockReturnWithEmailDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getChargeHolderWithEmailDtlsAsync(ByVal strChargeID As String)
            ' Passes Nothing for userState.
            Me.getChargeHolderWithEmailDtlsAsync(strChargeID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getChargeHolderWithEmailDtlsAsync(ByVal strChargeID As String, ByVal userState As Object)
            If (Me.getChargeHolderWithEmailDtlsOperationCompleted Is Nothing) Then
                Me.getChargeHolderWithEmailDtlsOperationCompleted = AddressOf Me.OngetChargeHolderWithEmailDtlsOperationCompleted
            End If
            ' The reply comes back through getChargeHolderWithEmailDtlsCompleted, and any fault
            ' arrives in Error instead of being thrown here.
            Me.InvokeAsync("getChargeHolderWithEmailDtls", New Object() {strChargeID}, Me.getChargeHolderWithEmailDtlsOperationCompleted, userState)
        End Sub

        Private Sub OngetChargeHolderWithEmailDtlsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getChargeHolderWithEmailDtlsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised only when a handler exists, so an unobserved failure of this
                ' lookup leaves no trace.
                RaiseEvent getChargeHolderWithEmailDtlsCompleted(Me, New getChargeHolderWithEmailDtlsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRecvrMangrDtlsForPAN(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String) As <System.Xml.Serialization.XmlElementAttribute("getRecvrMangrDtlsForPANReturn", IsNullable:=true)> ReceiverManagerReturnDDto
            ' Keyed by strPAN and returns a ReceiverManagerReturnDDto. The string is sent exactly
            ' as given, because nothing here trims or validates it.
            Dim results() As Object = Me.Invoke("getRecvrMangrDtlsForPAN", New Object() {strPAN})
            ' One-element results array: index 0 holds the receiver-manager details or Nothing.
            Return CType(results(0),ReceiverManagerReturnDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getRecvrMangrDtlsForPANAsync(ByVal strPAN As String)
            ' Starts the lookup with no userState.
            Me.getRecvrMangrDtlsForPANAsync(strPAN, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getRecvrMangrDtlsForPANAsync(ByVal strPAN As String, ByVal userState As Object)
            If (Me.getRecvrMangrDtlsForPANOperationCompleted Is Nothing) Then
                Me.getRecvrMangrDtlsForPANOperationCompleted = AddressOf Me.OngetRecvrMangrDtlsForPANOperationCompleted
            End If
            ' Non-blocking form of getRecvrMangrDtlsForPAN. It returns before the service answers.
            Me.InvokeAsync("getRecvrMangrDtlsForPAN", New Object() {strPAN}, Me.getRecvrMangrDtlsForPANOperationCompleted, userState)
        End Sub

        Private Sub OngetRecvrMangrDtlsForPANOperationCompleted(ByVal arg As Object)
            If (Not (Me.getRecvrMangrDtlsForPANCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Relays the finished receiver-manager lookup to handlers of
                ' getRecvrMangrDtlsForPANCompleted.
                RaiseEvent getRecvrMangrDtlsForPANCompleted(Me, New getRecvrMangrDtlsForPANCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChargeHolderDtls(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strChargeID As String) As <System.Xml.Serialization.XmlElementAttribute("getChargeHolderDtlsReturn", IsNullable:=true)> CompanyReturnDDto
            ' Takes the same strChargeID as getChargeHolderWithEmailDtls but returns a
            ' CompanyReturnDDto, a different type. Code switching between the two lookups must
            ' also switch the type it reads.
            Dim results() As Object = Me.Invoke("getChargeHolderDtls", New Object() {strChargeID})
            ' Unwraps the single reply element. A nil element gives Nothing, and a SOAP fault has
            ' already been thrown by Invoke before this line runs.
            Return CType(results(0),CompanyReturnDDto)
        End Function
        
    End Class
    
End Namespace
