Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace mcaService
    
    Partial Public Class PrefillServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Event getRecvrMangrDtlsForPANCompleted As getRecvrMangrDtlsForPANCompletedEventHandler
        
        Public Event getChargeHolderDtlsCompleted As getChargeHolderDtlsCompletedEventHandler
        
        Public Event getChrgHolderAddressWitCondCompleted As getChrgHolderAddressWitCondCompletedEventHandler
        
        Public Event getAuthPersonForeignDetailsCompleted As getAuthPersonForeignDetailsCompletedEventHandler
        
        Public Event getDirectorDetailsCompleted As getDirectorDetailsCompletedEventHandler
        
        Public Event getCompanyNameListCompleted As getCompanyNameListCompletedEventHandler
        
        Public Event getReceiverManagerDetailsCompleted As getReceiverManagerDetailsCompletedEventHandler
        
        Public Event getChangedNameWithNameatIncorpCompleted As getChangedNameWithNameatIncorpCompletedEventHandler
        
        Public Event getCompanyDirectorDetailsCompleted As getCompanyDirectorDetailsCompletedEventHandler
        
        Public Event getDirectorNameCompleted As getDirectorNameCompletedEventHandler
        
        Public Event getReceiverManagerBlockDetailsCompleted As getReceiverManagerBlockDetailsCompletedEventHandler
        
        Public Event getSignatoryNameCompleted As getSignatoryNameCompletedEventHandler
        
        Public Event getChangedNameCompleted As getChangedNameCompletedEventHandler
        
        Public Event getForm32DINDetailsCompleted As getForm32DINDetailsCompletedEventHandler
        
        Public Event getChargeDetailsCompleted As getChargeDetailsCompletedEventHandler
        
        Public Event getCLSSSRNDetailsCompleted As getCLSSSRNDetailsCompletedEventHandler
        
        Public Event getRecvrMangrBlockDtlsForPANCompleted As getRecvrMangrBlockDtlsForPANCompletedEventHandler
        
        Public Event getChargeHolderBlockDtlsCompleted As getChargeHolderBlockDtlsCompletedEventHandler
        
        Public Event getDINDetailsNewCompleted As getDINDetailsNewCompletedEventHandler
        
        Public Event getCAODetailsCompleted As getCAODetailsCompletedEventHandler
        
        Public Event getCompanySplitDetailsCompleted As getCompanySplitDetailsCompletedEventHandler
        
        Public Event getChrgHolderDetailsCompleted As getChrgHolderDetailsCompletedEventHandler
        
        Public Event getAuthPersonIndianDetailsCompleted As getAuthPersonIndianDetailsCompletedEventHandler
        
        Public Event getForm1AddressDetailsCompleted As getForm1AddressDetailsCompletedEventHandler
        
        Public Event getAuthPersonForeignDetailsForCompanyCompleted As getAuthPersonForeignDetailsForCompanyCompletedEventHandler
        
        Public Event getResolutionDetailsCompleted As getResolutionDetailsCompletedEventHandler
        
        Public Event getForm1ADetailsCompleted As getForm1ADetailsCompletedEventHandler
        
        ''' <summary>
        ''' Calls are sent document/literal wrapped with an empty SOAPAction header, so the request
        ''' and response elements must sit in the namespace given here. IsNullable on the parameter
        ''' means a Nothing PAN is sent as a nil element rather than left out. The return element
        ''' name must match what the service sends back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSecretaryName(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String) As <System.Xml.Serialization.XmlElementAttribute("getSecretaryNameReturn", IsNullable:=true)> String
            ' Invoke finds this method's SOAP settings by the name string, so renaming the
            ' function without changing the string breaks the call. It sends strPAN as the only
            ' wrapped parameter and blocks until the reply arrives. A SOAP fault surfaces as a
            ' SoapException, and a transport failure as a WebException.
            Dim results() As Object = Me.Invoke("getSecretaryName", New Object() {strPAN})
            ' The response holds a single element, so results(0) is the whole answer. A nil
            ' element comes back as Nothing, and callers must allow for a missing name.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passing Nothing as userState gives callers no token to tell overlapping calls apart. To
        ''' run several lookups at once and match each result to its request, use the other overload
        ''' with a distinct state object per call.
        ''' </summary>
        Public Overloads Sub getSecretaryNameAsync(ByVal strPAN As String)
            Me.getSecretaryNameAsync(strPAN, Nothing)
        End Sub
        
        Public Overloads Sub getSecretaryNameAsync(ByVal strPAN As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call only and cached in
            ' this field. Every later call reuses the same delegate instead of allocating a new
            ' one.
            If (Me.getSecretaryNameOperationCompleted Is Nothing) Then
                Me.getSecretaryNameOperationCompleted = AddressOf Me.OngetSecretaryNameOperationCompleted
            End If
            ' InvokeAsync returns at once. The callback is posted back through the synchronization
            ' context captured at this call, so a call started on a Windows Forms UI thread
            ' completes on that thread and handlers may touch controls directly.
            Me.InvokeAsync("getSecretaryName", New Object() {strPAN}, Me.getSecretaryNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous getSecretaryName call ends, whether it succeeded, failed or
        ''' was cancelled. In every case arg carries the outcome as InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OngetSecretaryNameOperationCompleted(ByVal arg As Object)
            ' VB exposes an event's delegate through the field named after the event with an Event
            ' suffix. That field is Nothing when no handler is attached, and in that case the
            ' result is simply dropped.
            If (Not (Me.getSecretaryNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array, the Error, the Cancelled flag and the caller's UserState
                ' are all handed to the event arguments. When the call failed, Error is set and
                ' Results carries no usable answer, so handlers should check Error before reading
                ' the result.
                RaiseEvent getSecretaryNameCompleted(Me, New getSecretaryNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes a company identifier and returns the company block with e-mail
        ''' details. It uses the same wrapped document/literal binding as the other lookups.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCompanyDetailsNew(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getCompanyDetailsNewReturn", IsNullable:=true)> CompanyBlockReturnWithEmailDDto
            ' The name string is what the service sees as the operation. strCompanyID is sent even
            ' when it is Nothing, because the parameter is nillable.
            Dim results() As Object = Me.Invoke("getCompanyDetailsNew", New Object() {strCompanyID})
            ' A nil response element yields Nothing, so callers must check the returned DTO before
            ' reading its fields. Otherwise an unknown company causes a null reference.
            Return CType(results(0),CompanyBlockReturnWithEmailDDto)
        End Function
        
        Public Overloads Sub getCompanyDetailsNewAsync(ByVal strCompanyID As String)
            Me.getCompanyDetailsNewAsync(strCompanyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as the secretary lookup. The callback delegate is built once,
        ''' and each call hands its own userState through to the completion event.
        ''' </summary>
        Public Overloads Sub getCompanyDetailsNewAsync(ByVal strCompanyID As String, ByVal userState As Object)
            If (Me.getCompanyDetailsNewOperationCompleted Is Nothing) Then
                Me.getCompanyDetailsNewOperationCompleted = AddressOf Me.OngetCompanyDetailsNewOperationCompleted
            End If
            Me.InvokeAsync("getCompanyDetailsNew", New Object() {strCompanyID}, Me.getCompanyDetailsNewOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCompanyDetailsNewOperationCompleted(ByVal arg As Object)
            ' Without any subscriber to getCompanyDetailsNewCompleted, the reply is received but
            ' discarded.
            If (Not (Me.getCompanyDetailsNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments keep the whole Results array, and the DTO sits at index 0.
                ' Error and Cancelled are passed through unchanged.
                RaiseEvent getCompanyDetailsNewCompleted(Me, New getCompanyDetailsNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Split details are keyed by a Form 1A reference number rather than a company identifier.
        ''' Passing a company ID here sends the wrong kind of key to the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProposedCompanySplitDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strForm1ARefNo As String) As <System.Xml.Serialization.XmlElementAttribute("getProposedCompanySplitDetailsReturn", IsNullable:=true)> ProposedCompanySplitReturnDDto
            Dim results() As Object = Me.Invoke("getProposedCompanySplitDetails", New Object() {strForm1ARefNo})
            ' The response holds one element, cast to ProposedCompanySplitReturnDDto, and it may
            ' be Nothing when the element is nil.
            Return CType(results(0),ProposedCompanySplitReturnDDto)
        End Function
        
        Public Overloads Sub getProposedCompanySplitDetailsAsync(ByVal strForm1ARefNo As String)
            Me.getProposedCompanySplitDetailsAsync(strForm1ARefNo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The cached delegate and the per-call userState work exactly as in the lookups above.
        ''' Only the operation name and the key type differ.
        ''' </summary>
        Public Overloads Sub getProposedCompanySplitDetailsAsync(ByVal strForm1ARefNo As String, ByVal userState As Object)
            If (Me.getProposedCompanySplitDetailsOperationCompleted Is Nothing) Then
                Me.getProposedCompanySplitDetailsOperationCompleted = AddressOf Me.OngetProposedCompanySplitDetailsOperationCompleted
            End If
            Me.InvokeAsync("getProposedCompanySplitDetails", New Object() {strForm1ARefNo}, Me.getProposedCompanySplitDetailsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProposedCompanySplitDetailsOperationCompleted(ByVal arg As Object)
            ' No subscriber means no event is raised, so a caller that starts this call without
            ' handling the completion event never sees the result or any error.
            If (Not (Me.getProposedCompanySplitDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getProposedCompanySplitDetailsCompleted(Me, New getProposedCompanySplitDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This call returns the same DTO type as getCompanyDetailsNew but is a separate service
        ''' operation, so the two are not interchangeable. The service decides which fields each one
        ''' fills for the shared-capital case.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCmpnyDtlsFor1ASharedCapital(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getCmpnyDtlsFor1ASharedCapitalReturn", IsNullable:=true)> CompanyBlockReturnWithEmailDDto
            Dim results() As Object = Me.Invoke("getCmpnyDtlsFor1ASharedCapital", New Object() {strCompanyID})
            ' One return element, cast to CompanyBlockReturnWithEmailDDto. A nil reply gives
            ' Nothing.
            Return CType(results(0),CompanyBlockReturnWithEmailDDto)
        End Function
        
        Public Overloads Sub getCmpnyDtlsFor1ASharedCapitalAsync(ByVal strCompanyID As String)
            Me.getCmpnyDtlsFor1ASharedCapitalAsync(strCompanyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The first call stores the completion delegate in its field, and later calls reuse it.
        ''' Each call's userState comes back unchanged in the event arguments.
        ''' </summary>
        Public Overloads Sub getCmpnyDtlsFor1ASharedCapitalAsync(ByVal strCompanyID As String, ByVal userState As Object)
            If (Me.getCmpnyDtlsFor1ASharedCapitalOperationCompleted Is Nothing) Then
                Me.getCmpnyDtlsFor1ASharedCapitalOperationCompleted = AddressOf Me.OngetCmpnyDtlsFor1ASharedCapitalOperationCompleted
            End If
            Me.InvokeAsync("getCmpnyDtlsFor1ASharedCapital", New Object() {strCompanyID}, Me.getCmpnyDtlsFor1ASharedCapitalOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCmpnyDtlsFor1ASharedCapitalOperationCompleted(ByVal arg As Object)
            ' The completion event is raised only when a handler is attached at the moment the
            ' reply arrives.
            If (Not (Me.getCmpnyDtlsFor1ASharedCapitalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCmpnyDtlsFor1ASharedCapitalCompleted(Me, New getCmpnyDtlsFor1ASharedCapitalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Name approval details are fetched by Form 1A reference number, the same key used by
        ''' getProposedCompanySplitDetails. One reference can therefore feed both lookups.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getNameApprovalDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strForm1ARefNo As String) As <System.Xml.Serialization.XmlElementAttribute("getNameApprovalDetailsReturn", IsNullable:=true)> NameApprovalReturnDDto
            Dim results() As Object = Me.Invoke("getNameApprovalDetails", New Object() {strForm1ARefNo})
            ' The single response element is cast to NameApprovalReturnDDto. It is Nothing when
            ' the service returns a nil element.
            Return CType(results(0),NameApprovalReturnDDto)
        End Function
        
        Public Overloads Sub getNameApprovalDetailsAsync(ByVal strForm1ARefNo As String)
            Me.getNameApprovalDetailsAsync(strForm1ARefNo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous variant that follows the shared pattern: a lazily cached delegate, an
        ''' immediate return, and completion raised on the caller's captured context.
        ''' </summary>
        Public Overloads Sub getNameApprovalDetailsAsync(ByVal strForm1ARefNo As String, ByVal userState As Object)
            If (Me.getNameApprovalDetailsOperationCompleted Is Nothing) Then
                Me.getNameApprovalDetailsOperationCompleted = AddressOf Me.OngetNameApprovalDetailsOperationCompleted
            End If
            Me.InvokeAsync("getNameApprovalDetails", New Object() {strForm1ARefNo}, Me.getNameApprovalDetailsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetNameApprovalDetailsOperationCompleted(ByVal arg As Object)
            ' With no handler attached to the completion event, a finished or failed call leaves
            ' no trace.
            If (Not (Me.getNameApprovalDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState reach the handler unchanged. The result is read
                ' from the Results array at index 0.
                RaiseEvent getNameApprovalDetailsCompleted(Me, New getNameApprovalDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The manager name is looked up by PAN through the same binding as getSecretaryName. The
        ''' reply is a single nillable string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getManagerName(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String) As <System.Xml.Serialization.XmlElementAttribute("getManagerNameReturn", IsNullable:=true)> String
            ' This is a synchronous call: the calling thread blocks until the service answers or
            ' the client's timeout expires, so calling it from the UI thread freezes the form
            ' meanwhile.
            Dim results() As Object = Me.Invoke("getManagerName", New Object() {strPAN})
            ' The single string element is returned as is. A nil reply gives Nothing, which
            ' callers must handle before using the name.
            Return CType(results(0),String)
        End Function
        
    End Class
    
End Namespace
