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
        ''' Starts the charge-holder lookup in the background with no caller state, so the
        ''' completion event's UserState will be Nothing.
        ''' </summary>
        Public Overloads Sub getChargeHolderDtlsAsync(ByVal strChargeID As String)
            Me.getChargeHolderDtlsAsync(strChargeID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The outcome arrives only through getChargeHolderDtlsCompleted, which
        ''' OngetChargeHolderDtlsOperationCompleted raises. userState comes back unchanged in the
        ''' event args and identifies the pending call, for example to CancelAsync, so it should
        ''' differ from that of every other call still pending on this instance.
        ''' </summary>
        Public Overloads Sub getChargeHolderDtlsAsync(ByVal strChargeID As String, ByVal userState As Object)
            ' The callback delegate is built on first use and then reused. Every background
            ' charge-holder call therefore shares one completion routine, and concurrent calls can
            ' be told apart only by their userState.
            If (Me.getChargeHolderDtlsOperationCompleted Is Nothing) Then
                Me.getChargeHolderDtlsOperationCompleted = AddressOf Me.OngetChargeHolderDtlsOperationCompleted
            End If
            ' The operation name must match a web method of this class, because the base class
            ' finds its SOAP settings by that name. The Object array must list arguments in the
            ' declared parameter order. The synchronization context current at this moment is
            ' captured, so a call started on a form's thread has its callback run back on that
            ' thread.
            Me.InvokeAsync("getChargeHolderDtls", New Object() {strChargeID}, Me.getChargeHolderDtlsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each finished background charge-holder call. arg is the base class's
        ''' InvokeCompletedEventArgs for that call.
        ''' </summary>
        Private Sub OngetChargeHolderDtlsOperationCompleted(ByVal arg As Object)
            ' With no subscriber the outcome, including any error, is dropped without notice. A
            ' handler must be attached before the call finishes.
            If (Not (Me.getChargeHolderDtlsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied as they stand. A failed or
                ' cancelled call does not throw here, so handlers must check Error and Cancelled
                ' before using the result.
                RaiseEvent getChargeHolderDtlsCompleted(Me, New getChargeHolderDtlsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document-literal, wrapped style: the request body is one element named after the
        ''' operation in the given namespace, with each parameter as a child element of the same
        ''' name. The empty first argument sends an empty SOAPAction. IsNullable on the parameter
        ''' means a Nothing company ID is sent as an explicit nil element rather than left out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChrgHolderAddressWitCond(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getChrgHolderAddressWitCondReturn", IsNullable:=true)> ChrgHolderReturnDDto
            ' Blocks the calling thread until the reply is parsed or the client's Timeout elapses,
            ' so a form calling this stops responding meanwhile. A SOAP fault or transport failure
            ' surfaces as an exception from this line, not as a Nothing result.
            Dim results() As Object = Me.Invoke("getChrgHolderAddressWitCond", New Object() {strCompanyID})
            ' results holds the return value first, followed by any out parameters, and this
            ' operation has none. Because the return element is nullable, a nil reply yields
            ' Nothing here, so callers must check before reading the ChrgHolderReturnDDto.
            Return CType(results(0),ChrgHolderReturnDDto)
        End Function
        
        ''' <summary>
        ''' Background form of the company-keyed charge-holder address lookup, passing Nothing as
        ''' the caller state.
        ''' </summary>
        Public Overloads Sub getChrgHolderAddressWitCondAsync(ByVal strCompanyID As String)
            Me.getChrgHolderAddressWitCondAsync(strCompanyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The ChrgHolderReturnDDto is delivered later through
        ''' getChrgHolderAddressWitCondCompleted, never as a return value. Reusing a userState that
        ''' is still pending on this instance is rejected by the base class.
        ''' </summary>
        Public Overloads Sub getChrgHolderAddressWitCondAsync(ByVal strCompanyID As String, ByVal userState As Object)
            ' Lazily binds the shared completion delegate for this operation, once per client
            ' instance.
            If (Me.getChrgHolderAddressWitCondOperationCompleted Is Nothing) Then
                Me.getChrgHolderAddressWitCondOperationCompleted = AddressOf Me.OngetChrgHolderAddressWitCondOperationCompleted
            End If
            ' The company ID travels as the single element of the argument array. The name string
            ' must stay identical to the synchronous method's name for the base class to find its
            ' metadata.
            Me.InvokeAsync("getChrgHolderAddressWitCond", New Object() {strCompanyID}, Me.getChrgHolderAddressWitCondOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Translates the untyped completion notice for the address lookup into the typed event.
        ''' </summary>
        Private Sub OngetChrgHolderAddressWitCondOperationCompleted(ByVal arg As Object)
            ' No subscriber means the reply is discarded, including any exception held in Error.
            If (Not (Me.getChrgHolderAddressWitCondCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised on the context captured when the call started, so a Windows
                ' Forms handler may touch controls directly.
                RaiseEvent getChrgHolderAddressWitCondCompleted(Me, New getChrgHolderAddressWitCondCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The PAN argument is nullable in the request schema, so Nothing is sent as a nil element.
        ''' The reply element is nullable too.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAuthPersonForeignDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String) As <System.Xml.Serialization.XmlElementAttribute("getAuthPersonForeignDetailsReturn", IsNullable:=true)> AuthorisedPersonsReturnDDto
            ' Synchronous round trip that blocks until the authorised-persons reply arrives, the
            ' call times out or it fails with an exception.
            Dim results() As Object = Me.Invoke("getAuthPersonForeignDetails", New Object() {strPAN})
            ' A nil reply becomes Nothing rather than an empty AuthorisedPersonsReturnDDto, so
            ' callers must check before reading it.
            Return CType(results(0),AuthorisedPersonsReturnDDto)
        End Function
        
        ''' <summary>
        ''' Fire-and-forget overload of the authorised-persons lookup, with no caller state
        ''' attached.
        ''' </summary>
        Public Overloads Sub getAuthPersonForeignDetailsAsync(ByVal strPAN As String)
            Me.getAuthPersonForeignDetailsAsync(strPAN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the authorised-persons request and returns immediately. Pass a distinct userState
        ''' for each call in flight when several PAN values are looked up at once, so each reply can
        ''' be matched to its request.
        ''' </summary>
        Public Overloads Sub getAuthPersonForeignDetailsAsync(ByVal strPAN As String, ByVal userState As Object)
            ' The delegate is created once and shared by every background call of this operation
            ' on this instance.
            If (Me.getAuthPersonForeignDetailsOperationCompleted Is Nothing) Then
                Me.getAuthPersonForeignDetailsOperationCompleted = AddressOf Me.OngetAuthPersonForeignDetailsOperationCompleted
            End If
            ' Only the PAN is sent. Results come back through
            ' OngetAuthPersonForeignDetailsOperationCompleted.
            Me.InvokeAsync("getAuthPersonForeignDetails", New Object() {strPAN}, Me.getAuthPersonForeignDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Invoked by the base class when an authorised-persons request finishes, fails or is
        ''' cancelled.
        ''' </summary>
        Private Sub OngetAuthPersonForeignDetailsOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, nothing observes the reply or its error.
            If (Not (Me.getAuthPersonForeignDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Error and Cancelled through untouched, so the handler decides how to
                ' treat a failure.
                RaiseEvent getAuthPersonForeignDetailsCompleted(Me, New getAuthPersonForeignDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Director lookup keyed by a PAN. Both the argument and the returned element may be nil on
        ''' the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDirectorDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPANNo As String) As <System.Xml.Serialization.XmlElementAttribute("getDirectorDetailsReturn", IsNullable:=true)> DirectorReturnDDto
            ' Blocks for the full network round trip, and faults are thrown as exceptions.
            Dim results() As Object = Me.Invoke("getDirectorDetails", New Object() {strPANNo})
            ' Casts the first result slot to DirectorReturnDDto. A nil reply gives Nothing.
            Return CType(results(0),DirectorReturnDDto)
        End Function
        
        ''' <summary>
        ''' Overload without caller state for the background director lookup.
        ''' </summary>
        Public Overloads Sub getDirectorDetailsAsync(ByVal strPANNo As String)
            Me.getDirectorDetailsAsync(strPANNo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the director lookup without waiting. Its DirectorReturnDDto arrives via
        ''' getDirectorDetailsCompleted with the same userState passed here.
        ''' </summary>
        Public Overloads Sub getDirectorDetailsAsync(ByVal strPANNo As String, ByVal userState As Object)
            ' Binds the completion routine only once, on the first background director call.
            If (Me.getDirectorDetailsOperationCompleted Is Nothing) Then
                Me.getDirectorDetailsOperationCompleted = AddressOf Me.OngetDirectorDetailsOperationCompleted
            End If
            ' One-element argument array holding the PAN, matched by position to the declared
            ' parameter.
            Me.InvokeAsync("getDirectorDetails", New Object() {strPANNo}, Me.getDirectorDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base class's completion notice for the director lookup into the typed
        ''' event.
        ''' </summary>
        Private Sub OngetDirectorDetailsOperationCompleted(ByVal arg As Object)
            ' The event is raised only if something has subscribed.
            If (Not (Me.getDirectorDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A cancelled or failed call still raises the event, with Cancelled or Error set.
                RaiseEvent getDirectorDetailsCompleted(Me, New getDirectorDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the other methods, the array parameter and the reply carry XmlElementAttribute
        ''' without IsNullable. Each entry of arrCIN is written as its own repeated arrCIN element
        ''' directly inside the wrapper, and the reply is read from repeated
        ''' getCompanyNameListReturn elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCompanyNameList(<System.Xml.Serialization.XmlElementAttribute("arrCIN")> ByVal arrCIN() As String) As <System.Xml.Serialization.XmlElementAttribute("getCompanyNameListReturn")> String()
            ' The array is placed inside a new Object array as one element, so it travels as one
            ' parameter. Passing arrCIN directly would make the base class treat each string as a
            ' separate argument.
            Dim results() As Object = Me.Invoke("getCompanyNameList", New Object() {arrCIN})
            ' The first result slot is cast straight to a String array. Callers should check for
            ' Nothing before indexing it.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Background overload of the name-list lookup without caller state.
        ''' </summary>
        Public Overloads Sub getCompanyNameListAsync(ByVal arrCIN() As String)
            Me.getCompanyNameListAsync(arrCIN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the batch name lookup for all entries of arrCIN in one request. The String array
        ''' arrives through getCompanyNameListCompleted.
        ''' </summary>
        Public Overloads Sub getCompanyNameListAsync(ByVal arrCIN() As String, ByVal userState As Object)
            ' Shared delegate, created once per instance on first use.
            If (Me.getCompanyNameListOperationCompleted Is Nothing) Then
                Me.getCompanyNameListOperationCompleted = AddressOf Me.OngetCompanyNameListOperationCompleted
            End If
            ' As in the synchronous call, the array is wrapped as the sole argument.
            Me.InvokeAsync("getCompanyNameList", New Object() {arrCIN}, Me.getCompanyNameListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion relay for the batch name lookup.
        ''' </summary>
        Private Sub OngetCompanyNameListOperationCompleted(ByVal arg As Object)
            ' An unsubscribed completion is silently ignored.
            If (Not (Me.getCompanyNameListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the raw results on with the call's error, cancellation flag and user
                ' state.
                RaiseEvent getCompanyNameListCompleted(Me, New getCompanyNameListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two nullable parameters, PAN first and charge ID second. The wrapper element
        ''' carries them as two child elements in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getReceiverManagerDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strChargeID As String) As <System.Xml.Serialization.XmlElementAttribute("getReceiverManagerDetailsReturn", IsNullable:=true)> ReceiverManagerReturnDDto
            ' The argument order must stay strPAN then strChargeID to match the declared
            ' parameters. Swapping them would still compile, since both are String, but would send
            ' each value under the other's element name.
            Dim results() As Object = Me.Invoke("getReceiverManagerDetails", New Object() {strPAN, strChargeID})
            ' A nil reply yields Nothing instead of a ReceiverManagerReturnDDto.
            Return CType(results(0),ReceiverManagerReturnDDto)
        End Function
        
        ''' <summary>
        ''' Two-argument background overload that passes Nothing as the caller state.
        ''' </summary>
        Public Overloads Sub getReceiverManagerDetailsAsync(ByVal strPAN As String, ByVal strChargeID As String)
            Me.getReceiverManagerDetailsAsync(strPAN, strChargeID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the receiver/manager lookup for one PAN and charge ID pair. The result comes back
        ''' through getReceiverManagerDetailsCompleted.
        ''' </summary>
        Public Overloads Sub getReceiverManagerDetailsAsync(ByVal strPAN As String, ByVal strChargeID As String, ByVal userState As Object)
            ' Completion delegate bound once and reused for every background call of this
            ' operation.
            If (Me.getReceiverManagerDetailsOperationCompleted Is Nothing) Then
                Me.getReceiverManagerDetailsOperationCompleted = AddressOf Me.OngetReceiverManagerDetailsOperationCompleted
            End If
            ' The same positional order as the synchronous call is required here.
            Me.InvokeAsync("getReceiverManagerDetails", New Object() {strPAN, strChargeID}, Me.getReceiverManagerDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion of the receiver/manager lookup to subscribers.
        ''' </summary>
        Private Sub OngetReceiverManagerDetailsOperationCompleted(ByVal arg As Object)
            ' If nothing listens, the outcome is lost.
            If (Not (Me.getReceiverManagerDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the untyped results in the operation's own event args.
                RaiseEvent getReceiverManagerDetailsCompleted(Me, New getReceiverManagerDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Name-change lookup keyed by a CIN that returns a structured
        ''' CompanyNameChangeBlockReturnatIncorpDto, unlike getChangedName, which returns a plain
        ''' String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChangedNameWithNameatIncorp(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCIN As String) As <System.Xml.Serialization.XmlElementAttribute("getChangedNameWithNameatIncorpReturn", IsNullable:=true)> CompanyNameChangeBlockReturnatIncorpDto
            ' Synchronous request that blocks until the reply, a timeout or an exception.
            Dim results() As Object = Me.Invoke("getChangedNameWithNameatIncorp", New Object() {strCIN})
            ' A nil reply yields Nothing, so callers must check before reading the DTO.
            Return CType(results(0),CompanyNameChangeBlockReturnatIncorpDto)
        End Function
        
        ''' <summary>
        ''' Background overload without caller state.
        ''' </summary>
        Public Overloads Sub getChangedNameWithNameatIncorpAsync(ByVal strCIN As String)
            Me.getChangedNameWithNameatIncorpAsync(strCIN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the name-change lookup. The DTO arrives via
        ''' getChangedNameWithNameatIncorpCompleted.
        ''' </summary>
        Public Overloads Sub getChangedNameWithNameatIncorpAsync(ByVal strCIN As String, ByVal userState As Object)
            ' The shared delegate is created once per instance.
            If (Me.getChangedNameWithNameatIncorpOperationCompleted Is Nothing) Then
                Me.getChangedNameWithNameatIncorpOperationCompleted = AddressOf Me.OngetChangedNameWithNameatIncorpOperationCompleted
            End If
            ' Sends the CIN as the only argument.
            Me.InvokeAsync("getChangedNameWithNameatIncorp", New Object() {strCIN}, Me.getChangedNameWithNameatIncorpOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion relay for the name-change lookup.
        ''' </summary>
        Private Sub OngetChangedNameWithNameatIncorpOperationCompleted(ByVal arg As Object)
            ' Skipped entirely when no handler is attached.
            If (Not (Me.getChangedNameWithNameatIncorpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel to the handler unchanged.
                RaiseEvent getChangedNameWithNameatIncorpCompleted(Me, New getChangedNameWithNameatIncorpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Director list keyed by company ID. The nullable reply maps to DirectorListReturnDDto.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCompanyDirectorDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getCompanyDirectorDetailsReturn", IsNullable:=true)> DirectorListReturnDDto
            ' Blocks the caller for one full round trip.
            Dim results() As Object = Me.Invoke("getCompanyDirectorDetails", New Object() {strCompanyID})
            ' A nil reply gives Nothing, not an empty list object.
            Return CType(results(0),DirectorListReturnDDto)
        End Function
        
        ''' <summary>
        ''' Stateless background overload of the company director list lookup.
        ''' </summary>
        Public Overloads Sub getCompanyDirectorDetailsAsync(ByVal strCompanyID As String)
            Me.getCompanyDirectorDetailsAsync(strCompanyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The DirectorListReturnDDto is delivered via
        ''' getCompanyDirectorDetailsCompleted together with this userState.
        ''' </summary>
        Public Overloads Sub getCompanyDirectorDetailsAsync(ByVal strCompanyID As String, ByVal userState As Object)
            ' Binds the completion routine on the first background call only.
            If (Me.getCompanyDirectorDetailsOperationCompleted Is Nothing) Then
                Me.getCompanyDirectorDetailsOperationCompleted = AddressOf Me.OngetCompanyDirectorDetailsOperationCompleted
            End If
            ' Company ID passed as the single positional argument.
            Me.InvokeAsync("getCompanyDirectorDetails", New Object() {strCompanyID}, Me.getCompanyDirectorDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for finished company director list calls.
        ''' </summary>
        Private Sub OngetCompanyDirectorDetailsOperationCompleted(ByVal arg As Object)
            ' No subscriber means no notification.
            If (Not (Me.getCompanyDirectorDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry the same four values the base class reported.
                RaiseEvent getCompanyDirectorDetailsCompleted(Me, New getCompanyDirectorDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a bare nullable String for a PAN rather than a DTO.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDirectorName(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String) As <System.Xml.Serialization.XmlElementAttribute("getDirectorNameReturn", IsNullable:=true)> String
            ' Synchronous call: a fault is thrown, never returned as text.
            Dim results() As Object = Me.Invoke("getDirectorName", New Object() {strPAN})
            ' A nil reply element becomes Nothing, so test for it before using string members.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Background overload without caller state.
        ''' </summary>
        Public Overloads Sub getDirectorNameAsync(ByVal strPAN As String)
            Me.getDirectorNameAsync(strPAN, Nothing)
        End Sub
        
        ''' <summary>
        ''' The name arrives later via getDirectorNameCompleted.
        ''' </summary>
        Public Overloads Sub getDirectorNameAsync(ByVal strPAN As String, ByVal userState As Object)
            ' The shared delegate is created on first use.
            If (Me.getDirectorNameOperationCompleted Is Nothing) Then
                Me.getDirectorNameOperationCompleted = AddressOf Me.OngetDirectorNameOperationCompleted
            End If
            ' The PAN is the only argument.
            Me.InvokeAsync("getDirectorName", New Object() {strPAN}, Me.getDirectorNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for finished director-name calls.
        ''' </summary>
        Private Sub OngetDirectorNameOperationCompleted(ByVal arg As Object)
            ' Ignored when unsubscribed.
            If (Not (Me.getDirectorNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the name, or Nothing, on with error and cancellation state.
                RaiseEvent getDirectorNameCompleted(Me, New getDirectorNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same PAN and charge ID pair as getReceiverManagerDetails but returns a
        ''' ReceiverManagerBlockReturnDDto. The argument order is again PAN first.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getReceiverManagerBlockDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strChargeID As String) As <System.Xml.Serialization.XmlElementAttribute("getReceiverManagerBlockDetailsReturn", IsNullable:=true)> ReceiverManagerBlockReturnDDto
            ' The order must match the declared parameters, since both are String and a swap would
            ' not be caught.
            Dim results() As Object = Me.Invoke("getReceiverManagerBlockDetails", New Object() {strPAN, strChargeID})
            ' A nil reply yields Nothing.
            Return CType(results(0),ReceiverManagerBlockReturnDDto)
        End Function
        
        ''' <summary>
        ''' Two-argument background overload without caller state.
        ''' </summary>
        Public Overloads Sub getReceiverManagerBlockDetailsAsync(ByVal strPAN As String, ByVal strChargeID As String)
            Me.getReceiverManagerBlockDetailsAsync(strPAN, strChargeID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The block DTO is delivered through getReceiverManagerBlockDetailsCompleted.
        ''' </summary>
        Public Overloads Sub getReceiverManagerBlockDetailsAsync(ByVal strPAN As String, ByVal strChargeID As String, ByVal userState As Object)
            ' The shared delegate is bound once.
            If (Me.getReceiverManagerBlockDetailsOperationCompleted Is Nothing) Then
                Me.getReceiverManagerBlockDetailsOperationCompleted = AddressOf Me.OngetReceiverManagerBlockDetailsOperationCompleted
            End If
            ' Same positional argument order as the synchronous call.
            Me.InvokeAsync("getReceiverManagerBlockDetails", New Object() {strPAN, strChargeID}, Me.getReceiverManagerBlockDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for finished block lookups.
        ''' </summary>
        Private Sub OngetReceiverManagerBlockDetailsOperationCompleted(ByVal arg As Object)
            ' Nothing happens without a subscriber.
            If (Not (Me.getReceiverManagerBlockDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw outcome in the typed args.
                RaiseEvent getReceiverManagerBlockDetailsCompleted(Me, New getReceiverManagerBlockDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Signatory name for a PAN, returned as a nullable String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSignatoryName(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String) As <System.Xml.Serialization.XmlElementAttribute("getSignatoryNameReturn", IsNullable:=true)> String
            ' Blocks until the reply arrives or an exception is thrown.
            Dim results() As Object = Me.Invoke("getSignatoryName", New Object() {strPAN})
            ' A nil reply becomes Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Stateless background overload.
        ''' </summary>
        Public Overloads Sub getSignatoryNameAsync(ByVal strPAN As String)
            Me.getSignatoryNameAsync(strPAN, Nothing)
        End Sub
        
        ''' <summary>
        ''' The result arrives through getSignatoryNameCompleted.
        ''' </summary>
        Public Overloads Sub getSignatoryNameAsync(ByVal strPAN As String, ByVal userState As Object)
            ' The delegate is created once and reused.
            If (Me.getSignatoryNameOperationCompleted Is Nothing) Then
                Me.getSignatoryNameOperationCompleted = AddressOf Me.OngetSignatoryNameOperationCompleted
            End If
            ' The PAN is sent alone.
            Me.InvokeAsync("getSignatoryName", New Object() {strPAN}, Me.getSignatoryNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for finished signatory-name calls.
        ''' </summary>
        Private Sub OngetSignatoryNameOperationCompleted(ByVal arg As Object)
            ' Dropped when no handler is attached.
            If (Not (Me.getSignatoryNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded as reported.
                RaiseEvent getSignatoryNameCompleted(Me, New getSignatoryNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Plain-String counterpart of getChangedNameWithNameatIncorp for the same CIN.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChangedName(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCIN As String) As <System.Xml.Serialization.XmlElementAttribute("getChangedNameReturn", IsNullable:=true)> String
            ' Synchronous, and faults surface as exceptions.
            Dim results() As Object = Me.Invoke("getChangedName", New Object() {strCIN})
            ' A nil reply yields Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Background overload without caller state.
        ''' </summary>
        Public Overloads Sub getChangedNameAsync(ByVal strCIN As String)
            Me.getChangedNameAsync(strCIN, Nothing)
        End Sub
        
        ''' <summary>
        ''' The name arrives via getChangedNameCompleted.
        ''' </summary>
        Public Overloads Sub getChangedNameAsync(ByVal strCIN As String, ByVal userState As Object)
            ' The delegate is bound once per instance.
            If (Me.getChangedNameOperationCompleted Is Nothing) Then
                Me.getChangedNameOperationCompleted = AddressOf Me.OngetChangedNameOperationCompleted
            End If
            ' The CIN is the only argument.
            Me.InvokeAsync("getChangedName", New Object() {strCIN}, Me.getChangedNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for finished changed-name calls.
        ''' </summary>
        Private Sub OngetChangedNameOperationCompleted(ByVal arg As Object)
            ' Skipped when unsubscribed.
            If (Not (Me.getChangedNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards all four completion values unchanged.
                RaiseEvent getChangedNameCompleted(Me, New getChangedNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Lookup keyed by a DIN, returning a nullable Form32DINDtlsReturnDDto.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getForm32DINDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strDIN As String) As <System.Xml.Serialization.XmlElementAttribute("getForm32DINDetailsReturn", IsNullable:=true)> Form32DINDtlsReturnDDto
            ' Blocks for the round trip.
            Dim results() As Object = Me.Invoke("getForm32DINDetails", New Object() {strDIN})
            ' A nil reply gives Nothing.
            Return CType(results(0),Form32DINDtlsReturnDDto)
        End Function
        
        ''' <summary>
        ''' Stateless background overload.
        ''' </summary>
        Public Overloads Sub getForm32DINDetailsAsync(ByVal strDIN As String)
            Me.getForm32DINDetailsAsync(strDIN, Nothing)
        End Sub
        
        ''' <summary>
        ''' The DTO arrives through getForm32DINDetailsCompleted.
        ''' </summary>
        Public Overloads Sub getForm32DINDetailsAsync(ByVal strDIN As String, ByVal userState As Object)
            ' The delegate is bound on first use.
            If (Me.getForm32DINDetailsOperationCompleted Is Nothing) Then
                Me.getForm32DINDetailsOperationCompleted = AddressOf Me.OngetForm32DINDetailsOperationCompleted
            End If
            ' The DIN is the sole argument.
            Me.InvokeAsync("getForm32DINDetails", New Object() {strDIN}, Me.getForm32DINDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for finished DIN lookups.
        ''' </summary>
        Private Sub OngetForm32DINDetailsOperationCompleted(ByVal arg As Object)
            ' Ignored without a subscriber.
            If (Not (Me.getForm32DINDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel on to the handler.
                RaiseEvent getForm32DINDetailsCompleted(Me, New getForm32DINDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Charge lookup by charge ID, returning a nullable ChargeReturnDDto.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChargeDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strChargeID As String) As <System.Xml.Serialization.XmlElementAttribute("getChargeDetailsReturn", IsNullable:=true)> ChargeReturnDDto
            ' Blocks until reply, timeout or exception.
            Dim results() As Object = Me.Invoke("getChargeDetails", New Object() {strChargeID})
            ' Callers must handle Nothing from a nil reply.
            Return CType(results(0),ChargeReturnDDto)
        End Function
        
        ''' <summary>
        ''' Background overload without caller state.
        ''' </summary>
        Public Overloads Sub getChargeDetailsAsync(ByVal strChargeID As String)
            Me.getChargeDetailsAsync(strChargeID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the charge lookup. Completion is routed through
        ''' OngetChargeDetailsOperationCompleted.
        ''' </summary>
        Public Overloads Sub getChargeDetailsAsync(ByVal strChargeID As String, ByVal userState As Object)
            ' The shared delegate is created once per instance.
            If (Me.getChargeDetailsOperationCompleted Is Nothing) Then
                Me.getChargeDetailsOperationCompleted = AddressOf Me.OngetChargeDetailsOperationCompleted
            End If
            ' The charge ID is the only argument, and userState identifies this call.
            Me.InvokeAsync("getChargeDetails", New Object() {strChargeID}, Me.getChargeDetailsOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
