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
        ''' Completion callback for the asynchronous charge-details call, handed to InvokeAsync as a
        ''' SendOrPostCallback. The base class posts it to the synchronization context captured when
        ''' the call began, so a call started on a Windows Forms UI thread finishes on that UI
        ''' thread and handlers may touch controls directly.
        ''' </summary>
        Private Sub OngetChargeDetailsOperationCompleted(ByVal arg As Object)
            ' Testing the event's backing field skips the cast and the allocation of event args
            ' when nobody is subscribed; in that case the finished call's result, error and
            ' cancellation flag are all dropped without any notice.
            If (Not (Me.getChargeDetailsCompletedEvent) Is Nothing) Then
                ' InvokeAsync always passes an InvokeCompletedEventArgs to its callback, so this
                ' cast holds for any call routed here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the deserialized response array, Error is set if the transport
                ' failed or the server returned a SOAP fault, Cancelled is true after CancelAsync
                ' with the same userState, and UserState is returned unchanged so handlers can
                ' match the event to the call that started it.
                RaiseEvent getChargeDetailsCompleted(Me, New getChargeDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' An empty SOAPAction with literal, wrapped document style means the request body is one
        ''' element named after the operation, in the request namespace, with one child element per
        ''' parameter; the reply is read from the wrapper element in the response namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCLSSSRNDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCinFcrn As String) As <System.Xml.Serialization.XmlElementAttribute("getCLSSSRNDetailsReturn", IsNullable:=true)> ClssSrnReturnDDto
            ' Invoke blocks the calling thread until the reply arrives, so calling it from a
            ' form's UI thread freezes the window for the round trip. The base class looks the
            ' operation up by this string, which must match the method name carrying the attribute
            ' above; the array order must match the parameter order.
            Dim results() As Object = Me.Invoke("getCLSSSRNDetails", New Object() {strCinFcrn})
            ' Index 0 of the result array is the return value. A server fault or network failure
            ' raises an exception inside Invoke, so control reaches this line only when a reply
            ' was parsed, and that reply may still be Nothing.
            Return CType(results(0),ClssSrnReturnDDto)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state. Use it only when one call is outstanding at a time;
        ''' the completion event is the only way the result comes back.
        ''' </summary>
        Public Overloads Sub getCLSSSRNDetailsAsync(ByVal strCinFcrn As String)
            Me.getCLSSSRNDetailsAsync(strCinFcrn, Nothing)
        End Sub
        
        ''' <summary>
        ''' Pass a distinct userState object to tell overlapping calls apart in the completion event
        ''' and to cancel a single call with CancelAsync.
        ''' </summary>
        Public Overloads Sub getCLSSSRNDetailsAsync(ByVal strCinFcrn As String, ByVal userState As Object)
            ' The callback delegate is created on first use and cached in a field, so every later
            ' call reuses the same SendOrPostCallback instance instead of allocating a new one.
            If (Me.getCLSSSRNDetailsOperationCompleted Is Nothing) Then
                Me.getCLSSSRNDetailsOperationCompleted = AddressOf Me.OngetCLSSSRNDetailsOperationCompleted
            End If
            ' Returns at once while the request runs in the background. Handlers must be attached
            ' to getCLSSSRNDetailsCompleted before the reply arrives, or the callback below
            ' discards the result.
            Me.InvokeAsync("getCLSSSRNDetails", New Object() {strCinFcrn}, Me.getCLSSSRNDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the raw completion arguments in the event-args type for this operation and raises
        ''' the event on the captured context.
        ''' </summary>
        Private Sub OngetCLSSSRNDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCLSSSRNDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCLSSSRNDetailsCompleted(Me, New getCLSSSRNDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same empty-action, literal, wrapped binding as the other operations, so only
        ''' the operation name, the parameter element names and the return element name differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRecvrMangrBlockDtlsForPAN(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String) As <System.Xml.Serialization.XmlElementAttribute("getRecvrMangrBlockDtlsForPANReturn", IsNullable:=true)> ReceiverManagerBlockReturnDDto
            ' The single strPAN argument is sent as-is, with no client-side check of its format or
            ' length; any validation happens on the server.
            Dim results() As Object = Me.Invoke("getRecvrMangrBlockDtlsForPAN", New Object() {strPAN})
            ' A nil getRecvrMangrBlockDtlsForPANReturn element comes back as Nothing, so callers
            ' must check for Nothing before reading any block details.
            Return CType(results(0),ReceiverManagerBlockReturnDDto)
        End Function
        
        Public Overloads Sub getRecvrMangrBlockDtlsForPANAsync(ByVal strPAN As String)
            Me.getRecvrMangrBlockDtlsForPANAsync(strPAN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the asynchronous PAN lookup; the reply, or any exception, arrives only through
        ''' getRecvrMangrBlockDtlsForPANCompleted, never as an exception thrown here.
        ''' </summary>
        Public Overloads Sub getRecvrMangrBlockDtlsForPANAsync(ByVal strPAN As String, ByVal userState As Object)
            ' Caching the delegate on first use means the first asynchronous call pays the small
            ' setup cost and later calls reuse the same delegate.
            If (Me.getRecvrMangrBlockDtlsForPANOperationCompleted Is Nothing) Then
                Me.getRecvrMangrBlockDtlsForPANOperationCompleted = AddressOf Me.OngetRecvrMangrBlockDtlsForPANOperationCompleted
            End If
            Me.InvokeAsync("getRecvrMangrBlockDtlsForPAN", New Object() {strPAN}, Me.getRecvrMangrBlockDtlsForPANOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs after the asynchronous PAN lookup ends, whether it succeeded, failed or was
        ''' cancelled; handlers must check Error and Cancelled before trusting the result.
        ''' </summary>
        Private Sub OngetRecvrMangrBlockDtlsForPANOperationCompleted(ByVal arg As Object)
            If (Not (Me.getRecvrMangrBlockDtlsForPANCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getRecvrMangrBlockDtlsForPANCompleted(Me, New getRecvrMangrBlockDtlsForPANCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return type is shared with other company-block lookups, so a change to that type's
        ''' serialization affects this operation as well.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChargeHolderBlockDtls(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strChargeID As String) As <System.Xml.Serialization.XmlElementAttribute("getChargeHolderBlockDtlsReturn", IsNullable:=true)> CompanyBlockReturnDDto
            ' Sends strChargeID as the only child of the wrapper element; a Nothing id goes out as
            ' nil rather than as an empty string.
            Dim results() As Object = Me.Invoke("getChargeHolderBlockDtls", New Object() {strChargeID})
            Return CType(results(0),CompanyBlockReturnDDto)
        End Function
        
        Public Overloads Sub getChargeHolderBlockDtlsAsync(ByVal strChargeID As String)
            Me.getChargeHolderBlockDtlsAsync(strChargeID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the charge-holder block lookup asynchronously; the same cached callback serves
        ''' every outstanding call of this operation, and userState is what separates them.
        ''' </summary>
        Public Overloads Sub getChargeHolderBlockDtlsAsync(ByVal strChargeID As String, ByVal userState As Object)
            If (Me.getChargeHolderBlockDtlsOperationCompleted Is Nothing) Then
                Me.getChargeHolderBlockDtlsOperationCompleted = AddressOf Me.OngetChargeHolderBlockDtlsOperationCompleted
            End If
            Me.InvokeAsync("getChargeHolderBlockDtls", New Object() {strChargeID}, Me.getChargeHolderBlockDtlsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getChargeHolderBlockDtlsCompleted with the results array, error, cancellation
        ''' flag and user state carried over unchanged from the base class.
        ''' </summary>
        Private Sub OngetChargeHolderBlockDtlsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getChargeHolderBlockDtlsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getChargeHolderBlockDtlsCompleted(Me, New getChargeHolderBlockDtlsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes four strings. The two AGM values travel as text, so whatever format the caller
        ''' builds is what the server receives; nothing here parses or checks them as dates.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDINDetailsNew(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strDIN As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCIN As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal dateAGM As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal dueDateAGM As String) As <System.Xml.Serialization.XmlElementAttribute("getDINDetailsNewReturn", IsNullable:=true)> DINDtlsNewReturnDDto
            ' The array order strDIN, strCIN, dateAGM, dueDateAGM must match the method's
            ' parameter order, because the base class maps array slots to wrapper child elements
            ' by position.
            Dim results() As Object = Me.Invoke("getDINDetailsNew", New Object() {strDIN, strCIN, dateAGM, dueDateAGM})
            Return CType(results(0),DINDtlsNewReturnDDto)
        End Function
        
        ''' <summary>
        ''' Forwards all four strings unchanged, with no user state, to the overload below.
        ''' </summary>
        Public Overloads Sub getDINDetailsNewAsync(ByVal strDIN As String, ByVal strCIN As String, ByVal dateAGM As String, ByVal dueDateAGM As String)
            Me.getDINDetailsNewAsync(strDIN, strCIN, dateAGM, dueDateAGM, Nothing)
        End Sub
        
        ''' <summary>
        ''' The four values are packed into a fresh array in the same positional order as the
        ''' synchronous call, so the two paths send identical request bodies.
        ''' </summary>
        Public Overloads Sub getDINDetailsNewAsync(ByVal strDIN As String, ByVal strCIN As String, ByVal dateAGM As String, ByVal dueDateAGM As String, ByVal userState As Object)
            If (Me.getDINDetailsNewOperationCompleted Is Nothing) Then
                Me.getDINDetailsNewOperationCompleted = AddressOf Me.OngetDINDetailsNewOperationCompleted
            End If
            Me.InvokeAsync("getDINDetailsNew", New Object() {strDIN, strCIN, dateAGM, dueDateAGM}, Me.getDINDetailsNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion for the four-argument DIN call; the typed event args get the whole results
        ''' array, so the return value stays at index 0 just as in the synchronous path.
        ''' </summary>
        Private Sub OngetDINDetailsNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDINDetailsNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDINDetailsNewCompleted(Me, New getDINDetailsNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Both arguments are strings; strYear is not converted to a number, so a value such as
        ''' "2015" is sent exactly as typed, including any surrounding spaces.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCAODetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strChar As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strYear As String) As <System.Xml.Serialization.XmlElementAttribute("getCAODetailsReturn", IsNullable:=true)> CAOBlockReturnDDto
            ' Positional order strChar then strYear matches the parameter order; swapping them
            ' would send each value under the other element's name.
            Dim results() As Object = Me.Invoke("getCAODetails", New Object() {strChar, strYear})
            Return CType(results(0),CAOBlockReturnDDto)
        End Function
        
        Public Overloads Sub getCAODetailsAsync(ByVal strChar As String, ByVal strYear As String)
            Me.getCAODetailsAsync(strChar, strYear, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the two-argument CAO lookup; when the call ends the cached delegate routes it to
        ''' OngetCAODetailsOperationCompleted.
        ''' </summary>
        Public Overloads Sub getCAODetailsAsync(ByVal strChar As String, ByVal strYear As String, ByVal userState As Object)
            If (Me.getCAODetailsOperationCompleted Is Nothing) Then
                Me.getCAODetailsOperationCompleted = AddressOf Me.OngetCAODetailsOperationCompleted
            End If
            Me.InvokeAsync("getCAODetails", New Object() {strChar, strYear}, Me.getCAODetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base completion args into getCAODetailsCompletedEventArgs only if a handler
        ''' is attached.
        ''' </summary>
        Private Sub OngetCAODetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCAODetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCAODetailsCompleted(Me, New getCAODetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same single strCompanyID argument as the charge-holder and address lookups
        ''' below, but returns its own reply type read from the getCompanySplitDetailsReturn
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCompanySplitDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getCompanySplitDetailsReturn", IsNullable:=true)> CompanyReturnDDto
            ' Blocks until the server replies; a timeout or connection error is thrown from Invoke
            ' rather than returned as Nothing.
            Dim results() As Object = Me.Invoke("getCompanySplitDetails", New Object() {strCompanyID})
            Return CType(results(0),CompanyReturnDDto)
        End Function
        
        Public Overloads Sub getCompanySplitDetailsAsync(ByVal strCompanyID As String)
            Me.getCompanySplitDetailsAsync(strCompanyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous split-details lookup for one company id, using the same cache-then-invoke
        ''' pattern as the other operations.
        ''' </summary>
        Public Overloads Sub getCompanySplitDetailsAsync(ByVal strCompanyID As String, ByVal userState As Object)
            If (Me.getCompanySplitDetailsOperationCompleted Is Nothing) Then
                Me.getCompanySplitDetailsOperationCompleted = AddressOf Me.OngetCompanySplitDetailsOperationCompleted
            End If
            Me.InvokeAsync("getCompanySplitDetails", New Object() {strCompanyID}, Me.getCompanySplitDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished split-details call; if several calls overlap, their events arrive
        ''' in completion order, not in the order they were started.
        ''' </summary>
        Private Sub OngetCompanySplitDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCompanySplitDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCompanySplitDetailsCompleted(Me, New getCompanySplitDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns charge-holder data for a company id, unlike getChargeHolderBlockDtls above,
        ''' which is keyed by a charge id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getChrgHolderDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getChrgHolderDetailsReturn", IsNullable:=true)> ChrgHolderReturnDDto
            Dim results() As Object = Me.Invoke("getChrgHolderDetails", New Object() {strCompanyID})
            Return CType(results(0),ChrgHolderReturnDDto)
        End Function
        
        Public Overloads Sub getChrgHolderDetailsAsync(ByVal strCompanyID As String)
            Me.getChrgHolderDetailsAsync(strCompanyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the asynchronous charge-holder call; the callback field stays set for the life of
        ''' this client instance once assigned.
        ''' </summary>
        Public Overloads Sub getChrgHolderDetailsAsync(ByVal strCompanyID As String, ByVal userState As Object)
            If (Me.getChrgHolderDetailsOperationCompleted Is Nothing) Then
                Me.getChrgHolderDetailsOperationCompleted = AddressOf Me.OngetChrgHolderDetailsOperationCompleted
            End If
            Me.InvokeAsync("getChrgHolderDetails", New Object() {strCompanyID}, Me.getChrgHolderDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getChrgHolderDetailsCompleted, carrying the server reply in Results and any
        ''' failure in Error.
        ''' </summary>
        Private Sub OngetChrgHolderDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getChrgHolderDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getChrgHolderDetailsCompleted(Me, New getChrgHolderDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares the AuthorisedPersonsReturnDDto reply type with
        ''' getAuthPersonForeignDetailsForCompany, so one handler shape can process both replies;
        ''' this one takes only a PAN.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAuthPersonIndianDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String) As <System.Xml.Serialization.XmlElementAttribute("getAuthPersonIndianDetailsReturn", IsNullable:=true)> AuthorisedPersonsReturnDDto
            ' The one-element array holds strPAN alone, matching the single wrapper child element
            ' of this operation.
            Dim results() As Object = Me.Invoke("getAuthPersonIndianDetails", New Object() {strPAN})
            Return CType(results(0),AuthorisedPersonsReturnDDto)
        End Function
        
        Public Overloads Sub getAuthPersonIndianDetailsAsync(ByVal strPAN As String)
            Me.getAuthPersonIndianDetailsAsync(strPAN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each authorised-person call by PAN goes through the cached callback below; pass a
        ''' userState to tell overlapping lookups for different PANs apart.
        ''' </summary>
        Public Overloads Sub getAuthPersonIndianDetailsAsync(ByVal strPAN As String, ByVal userState As Object)
            If (Me.getAuthPersonIndianDetailsOperationCompleted Is Nothing) Then
                Me.getAuthPersonIndianDetailsOperationCompleted = AddressOf Me.OngetAuthPersonIndianDetailsOperationCompleted
            End If
            Me.InvokeAsync("getAuthPersonIndianDetails", New Object() {strPAN}, Me.getAuthPersonIndianDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the asynchronous authorised-person reply; when no handler is attached the reply
        ''' is discarded.
        ''' </summary>
        Private Sub OngetAuthPersonIndianDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getAuthPersonIndianDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getAuthPersonIndianDetailsCompleted(Me, New getAuthPersonIndianDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply is an address-details type read from the getForm1AddressDetailsReturn element,
        ''' not one of the block return types used by the other company-id lookups.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getForm1AddressDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getForm1AddressDetailsReturn", IsNullable:=true)> CompanyBlockReturnAddressDtls
            Dim results() As Object = Me.Invoke("getForm1AddressDetails", New Object() {strCompanyID})
            Return CType(results(0),CompanyBlockReturnAddressDtls)
        End Function
        
        Public Overloads Sub getForm1AddressDetailsAsync(ByVal strCompanyID As String)
            Me.getForm1AddressDetailsAsync(strCompanyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the address lookup asynchronously; as with the other operations, an error
        ''' surfaces only in the completion event's Error.
        ''' </summary>
        Public Overloads Sub getForm1AddressDetailsAsync(ByVal strCompanyID As String, ByVal userState As Object)
            If (Me.getForm1AddressDetailsOperationCompleted Is Nothing) Then
                Me.getForm1AddressDetailsOperationCompleted = AddressOf Me.OngetForm1AddressDetailsOperationCompleted
            End If
            Me.InvokeAsync("getForm1AddressDetails", New Object() {strCompanyID}, Me.getForm1AddressDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the finished address lookup in getForm1AddressDetailsCompletedEventArgs and raises
        ''' the event.
        ''' </summary>
        Private Sub OngetForm1AddressDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getForm1AddressDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getForm1AddressDetailsCompleted(Me, New getForm1AddressDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the PAN-only lookup, this operation also needs the company id, and both strings
        ''' travel as nullable elements in the order strPAN, strCompanyID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAuthPersonForeignDetailsForCompany(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getAuthPersonForeignDetailsForCompanyReturn", IsNullable:=true)> AuthorisedPersonsReturnDDto
            ' Array order must stay strPAN then strCompanyID to match the parameter order, since
            ' values are matched to elements by position.
            Dim results() As Object = Me.Invoke("getAuthPersonForeignDetailsForCompany", New Object() {strPAN, strCompanyID})
            Return CType(results(0),AuthorisedPersonsReturnDDto)
        End Function
        
        Public Overloads Sub getAuthPersonForeignDetailsForCompanyAsync(ByVal strPAN As String, ByVal strCompanyID As String)
            Me.getAuthPersonForeignDetailsForCompanyAsync(strPAN, strCompanyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of the two-argument authorised-person lookup; the same two values are
        ''' packed in the same order as the blocking call.
        ''' </summary>
        Public Overloads Sub getAuthPersonForeignDetailsForCompanyAsync(ByVal strPAN As String, ByVal strCompanyID As String, ByVal userState As Object)
            If (Me.getAuthPersonForeignDetailsForCompanyOperationCompleted Is Nothing) Then
                Me.getAuthPersonForeignDetailsForCompanyOperationCompleted = AddressOf Me.OngetAuthPersonForeignDetailsForCompanyOperationCompleted
            End If
            Me.InvokeAsync("getAuthPersonForeignDetailsForCompany", New Object() {strPAN, strCompanyID}, Me.getAuthPersonForeignDetailsForCompanyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getAuthPersonForeignDetailsForCompanyCompleted with the shared authorised-person
        ''' reply type carried in Results.
        ''' </summary>
        Private Sub OngetAuthPersonForeignDetailsForCompanyOperationCompleted(ByVal arg As Object)
            If (Not (Me.getAuthPersonForeignDetailsForCompanyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getAuthPersonForeignDetailsForCompanyCompleted(Me, New getAuthPersonForeignDetailsForCompanyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one SRN string and reads the reply from the getResolutionDetailsReturn element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getResolutionDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strForm23SRN As String) As <System.Xml.Serialization.XmlElementAttribute("getResolutionDetailsReturn", IsNullable:=true)> ResolutionReturnDDto
            Dim results() As Object = Me.Invoke("getResolutionDetails", New Object() {strForm23SRN})
            Return CType(results(0),ResolutionReturnDDto)
        End Function
        
        Public Overloads Sub getResolutionDetailsAsync(ByVal strForm23SRN As String)
            Me.getResolutionDetailsAsync(strForm23SRN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the resolution lookup asynchronously and returns immediately; the result comes
        ''' only through getResolutionDetailsCompleted.
        ''' </summary>
        Public Overloads Sub getResolutionDetailsAsync(ByVal strForm23SRN As String, ByVal userState As Object)
            If (Me.getResolutionDetailsOperationCompleted Is Nothing) Then
                Me.getResolutionDetailsOperationCompleted = AddressOf Me.OngetResolutionDetailsOperationCompleted
            End If
            Me.InvokeAsync("getResolutionDetails", New Object() {strForm23SRN}, Me.getResolutionDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for resolution lookups, guarded by a subscriber check like the others
        ''' so nothing is built when no one listens.
        ''' </summary>
        Private Sub OngetResolutionDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getResolutionDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getResolutionDetailsCompleted(Me, New getResolutionDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Keyed by a DIN alone, unlike getDINDetailsNew, which also needs a CIN and the two AGM
        ''' strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getForm1ADetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strDIN As String) As <System.Xml.Serialization.XmlElementAttribute("getForm1ADetailsReturn", IsNullable:=true)> Form1ADtlsReturnDDto
            Dim results() As Object = Me.Invoke("getForm1ADetails", New Object() {strDIN})
            Return CType(results(0),Form1ADtlsReturnDDto)
        End Function
        
        Public Overloads Sub getForm1ADetailsAsync(ByVal strDIN As String)
            Me.getForm1ADetailsAsync(strDIN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of the DIN-only lookup, sharing one cached callback across all calls.
        ''' </summary>
        Public Overloads Sub getForm1ADetailsAsync(ByVal strDIN As String, ByVal userState As Object)
            If (Me.getForm1ADetailsOperationCompleted Is Nothing) Then
                Me.getForm1ADetailsOperationCompleted = AddressOf Me.OngetForm1ADetailsOperationCompleted
            End If
            Me.InvokeAsync("getForm1ADetails", New Object() {strDIN}, Me.getForm1ADetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getForm1ADetailsCompleted with the server reply and status copied from the base
        ''' completion args.
        ''' </summary>
        Private Sub OngetForm1ADetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getForm1ADetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getForm1ADetailsCompleted(Me, New getForm1ADetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the SRN and the reason text as two nullable string elements, in the order strSRN
        ''' then strReasonForRefund.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRefundSRNDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strSRN As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strReasonForRefund As String) As <System.Xml.Serialization.XmlElementAttribute("getRefundSRNDetailsReturn", IsNullable:=true)> RefundSrnReturnDDto
            ' The reason string is passed through untouched; any length or content limits are
            ' enforced by the server, not by this client.
            Dim results() As Object = Me.Invoke("getRefundSRNDetails", New Object() {strSRN, strReasonForRefund})
            Return CType(results(0),RefundSrnReturnDDto)
        End Function
        
        ''' <summary>
        ''' Forwards both strings with a Nothing user state to the three-argument overload, which
        ''' supplies the completion callback.
        ''' </summary>
        Public Overloads Sub getRefundSRNDetailsAsync(ByVal strSRN As String, ByVal strReasonForRefund As String)
            Me.getRefundSRNDetailsAsync(strSRN, strReasonForRefund, Nothing)
        End Sub
        
    End Class
    
End Namespace
