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
        ''' Starts a background getManagerName call with no user state. The completed event then
        ''' carries a UserState of Nothing, so handlers cannot use it to tell overlapping lookups
        ''' apart.
        ''' </summary>
        Public Overloads Sub getManagerNameAsync(ByVal strPAN As String)
            Me.getManagerNameAsync(strPAN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The outcome reaches the caller only through the getManagerNameCompleted
        ''' event, which OngetManagerNameOperationCompleted raises after a reply, a fault or a
        ''' cancellation.
        ''' </summary>
        Public Overloads Sub getManagerNameAsync(ByVal strPAN As String, ByVal userState As Object)
            ' The callback delegate is built on the first call and kept in the field, so later
            ' calls reuse it instead of creating a new delegate each time.
            If (Me.getManagerNameOperationCompleted Is Nothing) Then
                Me.getManagerNameOperationCompleted = AddressOf Me.OngetManagerNameOperationCompleted
            End If
            ' InvokeAsync captures the synchronization context of the calling thread. When this is
            ' called from a Windows Forms UI thread, the completion callback, and so the event,
            ' runs back on that thread. The userState is handed back unchanged in the event args
            ' and is also what CancelAsync takes to abort this one call.
            Me.InvokeAsync("getManagerName", New Object() {strPAN}, Me.getManagerNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the untyped callback from InvokeAsync into the typed getManagerNameCompleted
        ''' event. The arg is cast straight to InvokeCompletedEventArgs, so any other type would
        ''' throw here.
        ''' </summary>
        Private Sub OngetManagerNameOperationCompleted(ByVal arg As Object)
            ' With no subscriber the outcome is dropped, including any Error, so a failed
            ' background call that nobody listens to leaves no trace.
            If (Not (Me.getManagerNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on untouched; the typed args
                ' only wrap them for the handler.
                RaiseEvent getManagerNameCompleted(Me, New getManagerNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute makes the call document/literal with wrapped parameters. The request body
        ''' is one element named after the operation in the request namespace, with one child
        ''' element per parameter, and the reply is read from the response namespace. IsNullable on
        ''' each parameter means a Nothing argument is still sent, as an element marked xsi:nil,
        ''' rather than left out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCompanyCinforForm1(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID1 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID2 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID3 As String) As <System.Xml.Serialization.XmlElementAttribute("getCompanyCinforForm1Return", IsNullable:=true)> CompanyBlockReturnForForm1DDto
            ' Blocks the calling thread until the reply arrives or Timeout runs out. A SOAP fault
            ' comes back as a SoapException and a transport failure as a WebException, so a call
            ' from the UI thread freezes the form for the whole round trip. The name string must
            ' equal this method's own name, because the base class looks up this method's SOAP
            ' metadata by that name. The array must follow parameter order: strCompanyID1 at index
            ' 0 through strCompanyID3 at index 2.
            Dim results() As Object = Me.Invoke("getCompanyCinforForm1", New Object() {strCompanyID1, strCompanyID2, strCompanyID3})
            ' A wrapped reply yields a single result at index 0, the getCompanyCinforForm1Return
            ' element. If the service sends it as nil, the cast gives Nothing, so callers must
            ' check before reading fields.
            Return CType(results(0),CompanyBlockReturnForForm1DDto)
        End Function
        
        ''' <summary>
        ''' Forwards to the four-argument overload with userState Nothing.
        ''' </summary>
        Public Overloads Sub getCompanyCinforForm1Async(ByVal strCompanyID1 As String, ByVal strCompanyID2 As String, ByVal strCompanyID3 As String)
            Me.getCompanyCinforForm1Async(strCompanyID1, strCompanyID2, strCompanyID3, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same operation name and the same three-argument order as the blocking call above. It
        ''' delivers the CompanyBlockReturnForForm1DDto through getCompanyCinforForm1Completed
        ''' instead of returning it.
        ''' </summary>
        Public Overloads Sub getCompanyCinforForm1Async(ByVal strCompanyID1 As String, ByVal strCompanyID2 As String, ByVal strCompanyID3 As String, ByVal userState As Object)
            If (Me.getCompanyCinforForm1OperationCompleted Is Nothing) Then
                Me.getCompanyCinforForm1OperationCompleted = AddressOf Me.OngetCompanyCinforForm1OperationCompleted
            End If
            ' Keep this argument order identical to the blocking call. Both are serialized against
            ' the same method metadata, so a swap would send values under the wrong element names
            ' without any error here.
            Me.InvokeAsync("getCompanyCinforForm1", New Object() {strCompanyID1, strCompanyID2, strCompanyID3}, Me.getCompanyCinforForm1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured when the call started and raises the typed
        ''' getCompanyCinforForm1Completed event.
        ''' </summary>
        Private Sub OngetCompanyCinforForm1OperationCompleted(ByVal arg As Object)
            ' With no subscriber, the result and any error are discarded.
            If (Not (Me.getCompanyCinforForm1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCompanyCinforForm1Completed(Me, New getCompanyCinforForm1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a single nillable identifier. A Nothing strCompanyID still reaches the service as
        ''' a nil element, so the reply to a missing ID is decided by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCompanyDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getCompanyDetailsReturn", IsNullable:=true)> CompanyBlockReturnDDto
            ' Synchronous round trip. It either throws, on a fault, network error or timeout, or
            ' returns the whole parsed reply, never part of one.
            Dim results() As Object = Me.Invoke("getCompanyDetails", New Object() {strCompanyID})
            ' Index 0 is the getCompanyDetailsReturn element; a nil element there becomes Nothing.
            Return CType(results(0),CompanyBlockReturnDDto)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub getCompanyDetailsAsync(ByVal strCompanyID As String)
            Me.getCompanyDetailsAsync(strCompanyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily caches the completion delegate, then queues the request and returns without
        ''' waiting.
        ''' </summary>
        Public Overloads Sub getCompanyDetailsAsync(ByVal strCompanyID As String, ByVal userState As Object)
            If (Me.getCompanyDetailsOperationCompleted Is Nothing) Then
                Me.getCompanyDetailsOperationCompleted = AddressOf Me.OngetCompanyDetailsOperationCompleted
            End If
            ' The arguments go as a one-element array matching the single parameter of
            ' getCompanyDetails.
            Me.InvokeAsync("getCompanyDetails", New Object() {strCompanyID}, Me.getCompanyDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getCompanyDetailsCompleted only when a handler is attached; otherwise the reply
        ''' or error is lost.
        ''' </summary>
        Private Sub OngetCompanyDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCompanyDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCompanyDetailsCompleted(Me, New getCompanyDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two nillable strings, sent in the order strSRN and then strCaoNumber.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function get23CSRNDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strSRN As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCaoNumber As String) As <System.Xml.Serialization.XmlElementAttribute("get23CSRNDetailsReturn", IsNullable:=true)> Form23CSrnReturnDDto
            ' The array order decides which element each value is written into: strSRN at index 0
            ' and strCaoNumber at index 1.
            Dim results() As Object = Me.Invoke("get23CSRNDetails", New Object() {strSRN, strCaoNumber})
            ' The cast to Form23CSrnReturnDDto yields Nothing when the reply element is nil.
            Return CType(results(0),Form23CSrnReturnDDto)
        End Function
        
        ''' <summary>
        ''' Forwards to the three-argument overload with userState Nothing.
        ''' </summary>
        Public Overloads Sub get23CSRNDetailsAsync(ByVal strSRN As String, ByVal strCaoNumber As String)
            Me.get23CSRNDetailsAsync(strSRN, strCaoNumber, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same two arguments in the same order as get23CSRNDetails, with the reply
        ''' delivered by get23CSRNDetailsCompleted.
        ''' </summary>
        Public Overloads Sub get23CSRNDetailsAsync(ByVal strSRN As String, ByVal strCaoNumber As String, ByVal userState As Object)
            If (Me.get23CSRNDetailsOperationCompleted Is Nothing) Then
                Me.get23CSRNDetailsOperationCompleted = AddressOf Me.Onget23CSRNDetailsOperationCompleted
            End If
            ' Queues the call and returns; the completion delegate cached in the field is reused
            ' by every later call.
            Me.InvokeAsync("get23CSRNDetails", New Object() {strSRN, strCaoNumber}, Me.get23CSRNDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Unpacks the base class completion and republishes it as the typed event.
        ''' </summary>
        Private Sub Onget23CSRNDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.get23CSRNDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent get23CSRNDetailsCompleted(Me, New get23CSRNDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes six strings, so amounts such as share capital travel as text. Any number
        ''' formatting is the caller's job before the call, and this code checks none of the values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getStampDutyDtls(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strState As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strFormId As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCinOrSrn As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPurpOrSubCatg As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strFRevAuthShrCaptl As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strDblNewRevAuthShrCaptl As String) As <System.Xml.Serialization.XmlElementAttribute("getStampDutyDtlsReturn", IsNullable:=true)> StampDutyReturnDDto
            ' The positional order is fixed: strState 0, strFormId 1, strCinOrSrn 2,
            ' strPurpOrSubCatg 3, strFRevAuthShrCaptl 4, strDblNewRevAuthShrCaptl 5. For example,
            ' swapping the two capital values would send each under the other's element name, and
            ' nothing on the client would notice.
            Dim results() As Object = Me.Invoke("getStampDutyDtls", New Object() {strState, strFormId, strCinOrSrn, strPurpOrSubCatg, strFRevAuthShrCaptl, strDblNewRevAuthShrCaptl})
            ' Only index 0 is read; it is cast to StampDutyReturnDDto and is Nothing when the
            ' reply is nil.
            Return CType(results(0),StampDutyReturnDDto)
        End Function
        
        ''' <summary>
        ''' Passes all six values through in the same order with userState Nothing.
        ''' </summary>
        Public Overloads Sub getStampDutyDtlsAsync(ByVal strState As String, ByVal strFormId As String, ByVal strCinOrSrn As String, ByVal strPurpOrSubCatg As String, ByVal strFRevAuthShrCaptl As String, ByVal strDblNewRevAuthShrCaptl As String)
            Me.getStampDutyDtlsAsync(strState, strFormId, strCinOrSrn, strPurpOrSubCatg, strFRevAuthShrCaptl, strDblNewRevAuthShrCaptl, Nothing)
        End Sub
        
        ''' <summary>
        ''' The six arguments plus userState start the request in the background, and
        ''' getStampDutyDtlsCompleted delivers the StampDutyReturnDDto.
        ''' </summary>
        Public Overloads Sub getStampDutyDtlsAsync(ByVal strState As String, ByVal strFormId As String, ByVal strCinOrSrn As String, ByVal strPurpOrSubCatg As String, ByVal strFRevAuthShrCaptl As String, ByVal strDblNewRevAuthShrCaptl As String, ByVal userState As Object)
            If (Me.getStampDutyDtlsOperationCompleted Is Nothing) Then
                Me.getStampDutyDtlsOperationCompleted = AddressOf Me.OngetStampDutyDtlsOperationCompleted
            End If
            ' The array must match the order used in the blocking getStampDutyDtls, since both are
            ' serialized from the same metadata.
            Me.InvokeAsync("getStampDutyDtls", New Object() {strState, strFormId, strCinOrSrn, strPurpOrSubCatg, strFRevAuthShrCaptl, strDblNewRevAuthShrCaptl}, Me.getStampDutyDtlsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the untyped completion to getStampDutyDtlsCompleted; with no handler, even an
        ''' Error is ignored.
        ''' </summary>
        Private Sub OngetStampDutyDtlsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getStampDutyDtlsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getStampDutyDtlsCompleted(Me, New getStampDutyDtlsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one nillable reference number and returns an SRNdeatilsforForm1ReturnDDto.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSRNforForm1Details(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strForm1ARefNo As String) As <System.Xml.Serialization.XmlElementAttribute("getSRNforForm1DetailsReturn", IsNullable:=true)> SRNdeatilsforForm1ReturnDDto
            ' Blocks until the reply comes back; faults and timeouts surface as exceptions from
            ' Invoke, not as a Nothing result.
            Dim results() As Object = Me.Invoke("getSRNforForm1Details", New Object() {strForm1ARefNo})
            ' A nil getSRNforForm1DetailsReturn element gives Nothing.
            Return CType(results(0),SRNdeatilsforForm1ReturnDDto)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub getSRNforForm1DetailsAsync(ByVal strForm1ARefNo As String)
            Me.getSRNforForm1DetailsAsync(strForm1ARefNo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the completion delegate on first use, then starts the request without waiting for
        ''' it.
        ''' </summary>
        Public Overloads Sub getSRNforForm1DetailsAsync(ByVal strForm1ARefNo As String, ByVal userState As Object)
            If (Me.getSRNforForm1DetailsOperationCompleted Is Nothing) Then
                Me.getSRNforForm1DetailsOperationCompleted = AddressOf Me.OngetSRNforForm1DetailsOperationCompleted
            End If
            Me.InvokeAsync("getSRNforForm1Details", New Object() {strForm1ARefNo}, Me.getSRNforForm1DetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Publishes the outcome as getSRNforForm1DetailsCompleted if anyone subscribed.
        ''' </summary>
        Private Sub OngetSRNforForm1DetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getSRNforForm1DetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getSRNforForm1DetailsCompleted(Me, New getSRNforForm1DetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same single company identifier as getCompanyDetails but is a separate
        ''' operation with a different return type, CompanyBlockReturnWithEmailDDto.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getCompanyDetailsGovPublic(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strCompanyID As String) As <System.Xml.Serialization.XmlElementAttribute("getCompanyDetailsGovPublicReturn", IsNullable:=true)> CompanyBlockReturnWithEmailDDto
            ' The operation name string here must stay distinct from getCompanyDetails, because
            ' the base class picks the method metadata by this name.
            Dim results() As Object = Me.Invoke("getCompanyDetailsGovPublic", New Object() {strCompanyID})
            ' Index 0 is cast to CompanyBlockReturnWithEmailDDto; a nil reply gives Nothing.
            Return CType(results(0),CompanyBlockReturnWithEmailDDto)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub getCompanyDetailsGovPublicAsync(ByVal strCompanyID As String)
            Me.getCompanyDetailsGovPublicAsync(strCompanyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request in the background; the typed event
        ''' getCompanyDetailsGovPublicCompleted carries the reply.
        ''' </summary>
        Public Overloads Sub getCompanyDetailsGovPublicAsync(ByVal strCompanyID As String, ByVal userState As Object)
            If (Me.getCompanyDetailsGovPublicOperationCompleted Is Nothing) Then
                Me.getCompanyDetailsGovPublicOperationCompleted = AddressOf Me.OngetCompanyDetailsGovPublicOperationCompleted
            End If
            Me.InvokeAsync("getCompanyDetailsGovPublic", New Object() {strCompanyID}, Me.getCompanyDetailsGovPublicOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getCompanyDetailsGovPublicCompleted only when a handler exists, passing the four
        ''' completion values through unchanged.
        ''' </summary>
        Private Sub OngetCompanyDetailsGovPublicOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCompanyDetailsGovPublicCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCompanyDetailsGovPublicCompleted(Me, New getCompanyDetailsGovPublicCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one nillable strSRN and returns an SRNDetails67ReturnDDto.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSRNDetailsfor67(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strSRN As String) As <System.Xml.Serialization.XmlElementAttribute("getSRNDetailsfor67Return", IsNullable:=true)> SRNDetails67ReturnDDto
            ' Synchronous; the single argument fills index 0 of the parameter array.
            Dim results() As Object = Me.Invoke("getSRNDetailsfor67", New Object() {strSRN})
            ' Nothing is returned when the service replies with a nil element.
            Return CType(results(0),SRNDetails67ReturnDDto)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub getSRNDetailsfor67Async(ByVal strSRN As String)
            Me.getSRNDetailsfor67Async(strSRN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Builds the completion delegate once, then queues the call.
        ''' </summary>
        Public Overloads Sub getSRNDetailsfor67Async(ByVal strSRN As String, ByVal userState As Object)
            If (Me.getSRNDetailsfor67OperationCompleted Is Nothing) Then
                Me.getSRNDetailsfor67OperationCompleted = AddressOf Me.OngetSRNDetailsfor67OperationCompleted
            End If
            Me.InvokeAsync("getSRNDetailsfor67", New Object() {strSRN}, Me.getSRNDetailsfor67OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base class callback into getSRNDetailsfor67Completed; a missing subscriber
        ''' discards the reply.
        ''' </summary>
        Private Sub OngetSRNDetailsfor67OperationCompleted(ByVal arg As Object)
            If (Not (Me.getSRNDetailsfor67CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getSRNDetailsfor67Completed(Me, New getSRNDetailsfor67CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one nillable strDIN. The return type DIN3ReturnDto follows the same request,
        ''' response and nil rules as the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDIN3Details(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strDIN As String) As <System.Xml.Serialization.XmlElementAttribute("getDIN3DetailsReturn", IsNullable:=true)> DIN3ReturnDto
            ' Blocking call with a one-element argument array.
            Dim results() As Object = Me.Invoke("getDIN3Details", New Object() {strDIN})
            ' The cast gives Nothing for a nil getDIN3DetailsReturn element.
            Return CType(results(0),DIN3ReturnDto)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub getDIN3DetailsAsync(ByVal strDIN As String)
            Me.getDIN3DetailsAsync(strDIN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the delegate and starts getDIN3Details in the background.
        ''' </summary>
        Public Overloads Sub getDIN3DetailsAsync(ByVal strDIN As String, ByVal userState As Object)
            If (Me.getDIN3DetailsOperationCompleted Is Nothing) Then
                Me.getDIN3DetailsOperationCompleted = AddressOf Me.OngetDIN3DetailsOperationCompleted
            End If
            Me.InvokeAsync("getDIN3Details", New Object() {strDIN}, Me.getDIN3DetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Republishes the completion as getDIN3DetailsCompleted when a handler is attached.
        ''' </summary>
        Private Sub OngetDIN3DetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDIN3DetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDIN3DetailsCompleted(Me, New getDIN3DetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two nillable strings in the order strSRN and then strFormId; the reply is a
        ''' CmpnyDetailsForSrnReturnDDto.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getForm68CmpnyDetailsForSrn(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strSRN As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strFormId As String) As <System.Xml.Serialization.XmlElementAttribute("getForm68CmpnyDetailsForSrnReturn", IsNullable:=true)> CmpnyDetailsForSrnReturnDDto
            ' strSRN goes at index 0 and strFormId at index 1. Reversing them would send each
            ' value under the other's element name.
            Dim results() As Object = Me.Invoke("getForm68CmpnyDetailsForSrn", New Object() {strSRN, strFormId})
            ' Index 0 is cast to CmpnyDetailsForSrnReturnDDto, or gives Nothing for a nil reply.
            Return CType(results(0),CmpnyDetailsForSrnReturnDDto)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub getForm68CmpnyDetailsForSrnAsync(ByVal strSRN As String, ByVal strFormId As String)
            Me.getForm68CmpnyDetailsForSrnAsync(strSRN, strFormId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same argument order as the blocking call; the result arrives through
        ''' getForm68CmpnyDetailsForSrnCompleted.
        ''' </summary>
        Public Overloads Sub getForm68CmpnyDetailsForSrnAsync(ByVal strSRN As String, ByVal strFormId As String, ByVal userState As Object)
            If (Me.getForm68CmpnyDetailsForSrnOperationCompleted Is Nothing) Then
                Me.getForm68CmpnyDetailsForSrnOperationCompleted = AddressOf Me.OngetForm68CmpnyDetailsForSrnOperationCompleted
            End If
            Me.InvokeAsync("getForm68CmpnyDetailsForSrn", New Object() {strSRN, strFormId}, Me.getForm68CmpnyDetailsForSrnOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the typed event only when subscribed; otherwise the reply and any error are
        ''' dropped.
        ''' </summary>
        Private Sub OngetForm68CmpnyDetailsForSrnOperationCompleted(ByVal arg As Object)
            If (Not (Me.getForm68CmpnyDetailsForSrnCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getForm68CmpnyDetailsForSrnCompleted(Me, New getForm68CmpnyDetailsForSrnCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one nillable strForm1ARefNo, the same input as getSRNforForm1Details, but calls a
        ''' separate operation that returns ProposedCINAddReturnDDto.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProposedCINAddress(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strForm1ARefNo As String) As <System.Xml.Serialization.XmlElementAttribute("getProposedCINAddressReturn", IsNullable:=true)> ProposedCINAddReturnDDto
            ' Blocking call; exceptions from Invoke take the place of a return value on failure.
            Dim results() As Object = Me.Invoke("getProposedCINAddress", New Object() {strForm1ARefNo})
            ' A nil getProposedCINAddressReturn element gives Nothing.
            Return CType(results(0),ProposedCINAddReturnDDto)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub getProposedCINAddressAsync(ByVal strForm1ARefNo As String)
            Me.getProposedCINAddressAsync(strForm1ARefNo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the completion delegate on first use and starts the call without waiting.
        ''' </summary>
        Public Overloads Sub getProposedCINAddressAsync(ByVal strForm1ARefNo As String, ByVal userState As Object)
            If (Me.getProposedCINAddressOperationCompleted Is Nothing) Then
                Me.getProposedCINAddressOperationCompleted = AddressOf Me.OngetProposedCINAddressOperationCompleted
            End If
            Me.InvokeAsync("getProposedCINAddress", New Object() {strForm1ARefNo}, Me.getProposedCINAddressOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Publishes the outcome as getProposedCINAddressCompleted when a handler is attached.
        ''' </summary>
        Private Sub OngetProposedCINAddressOperationCompleted(ByVal arg As Object)
            If (Not (Me.getProposedCINAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getProposedCINAddressCompleted(Me, New getProposedCINAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends strPAN and then strFlag, both nillable. This code neither checks nor interprets
        ''' strFlag; its effect is decided by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAuthPersonBlockDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strPAN As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strFlag As String) As <System.Xml.Serialization.XmlElementAttribute("getAuthPersonBlockDetailsReturn", IsNullable:=true)> AuthorisedPersonsBlockReturnDDto
            ' The order is strPAN at index 0 and strFlag at index 1.
            Dim results() As Object = Me.Invoke("getAuthPersonBlockDetails", New Object() {strPAN, strFlag})
            ' The cast to AuthorisedPersonsBlockReturnDDto gives Nothing when the reply is nil.
            Return CType(results(0),AuthorisedPersonsBlockReturnDDto)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub getAuthPersonBlockDetailsAsync(ByVal strPAN As String, ByVal strFlag As String)
            Me.getAuthPersonBlockDetailsAsync(strPAN, strFlag, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same two arguments in the same order, delivered later by
        ''' getAuthPersonBlockDetailsCompleted.
        ''' </summary>
        Public Overloads Sub getAuthPersonBlockDetailsAsync(ByVal strPAN As String, ByVal strFlag As String, ByVal userState As Object)
            If (Me.getAuthPersonBlockDetailsOperationCompleted Is Nothing) Then
                Me.getAuthPersonBlockDetailsOperationCompleted = AddressOf Me.OngetAuthPersonBlockDetailsOperationCompleted
            End If
            Me.InvokeAsync("getAuthPersonBlockDetails", New Object() {strPAN, strFlag}, Me.getAuthPersonBlockDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the untyped completion into the typed event; with no subscriber, errors go unseen.
        ''' </summary>
        Private Sub OngetAuthPersonBlockDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getAuthPersonBlockDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getAuthPersonBlockDetailsCompleted(Me, New getAuthPersonBlockDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one nillable strSrn and returns a StmpWithDocReturnDDto.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getStmpWithDocDtls(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strSrn As String) As <System.Xml.Serialization.XmlElementAttribute("getStmpWithDocDtlsReturn", IsNullable:=true)> StmpWithDocReturnDDto
            ' Blocking call; strSrn fills index 0.
            Dim results() As Object = Me.Invoke("getStmpWithDocDtls", New Object() {strSrn})
            ' Index 0 is cast to StmpWithDocReturnDDto, which is Nothing for a nil reply.
            Return CType(results(0),StmpWithDocReturnDDto)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing, so handlers get no state to tell calls apart.
        ''' </summary>
        Public Overloads Sub getStmpWithDocDtlsAsync(ByVal strSrn As String)
            Me.getStmpWithDocDtlsAsync(strSrn, Nothing)
        End Sub
        
        ''' <summary>
        ''' Like the other async starters, it builds the delegate once and reuses it for every later
        ''' call.
        ''' </summary>
        Public Overloads Sub getStmpWithDocDtlsAsync(ByVal strSrn As String, ByVal userState As Object)
            If (Me.getStmpWithDocDtlsOperationCompleted Is Nothing) Then
                Me.getStmpWithDocDtlsOperationCompleted = AddressOf Me.OngetStmpWithDocDtlsOperationCompleted
            End If
            ' Queues the request and returns at once; the callback runs later on the context
            ' captured here.
            Me.InvokeAsync("getStmpWithDocDtls", New Object() {strSrn}, Me.getStmpWithDocDtlsOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
