Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.lansavia.www
    
    ''' <summary>
    ''' Wraps the remote SOAP service so the desktop program can call each of its operations as an
    ''' ordinary method, either blocking or in the background. Every operation comes in three shapes
    ''' that share one key name. A synchronous method calls Invoke and casts the first result. A
    ''' pair of Async overloads calls InvokeAsync with a callback cached in a field for that
    ''' operation. A private handler turns the callback argument into the matching Completed event.
    ''' The Url and UseDefaultCredentials properties and the useDefaultCredentialsSetExplicitly flag
    ''' share state, so the credential default picked for a localhost endpoint is dropped once the
    ''' endpoint moves elsewhere, unless a caller chose credentials. Operations marked with the
    ''' header attribute also send the object held in AuthHeaderValue, so callers set that property
    ''' before using them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the delegate handed to InvokeAsync for HelloWorld. It stays Nothing until the
        ''' first background call fills it, and later calls reuse that one delegate instead of
        ''' allocating a new one each time. Every OperationCompleted field in this class follows the
        ''' same rule and belongs to exactly one operation. Pointing one at another operation's
        ''' handler would raise the wrong Completed event.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Backing store for AuthHeaderValue. The SOAP layer reads it by member name for every
        ''' operation marked with the header attribute, so it has to be filled before such a call.
        ''' Operations without that attribute never send it.
        ''' </summary>
        Private authHeaderValueField As AuthHeader
        
        ''' <summary>
        ''' Cached callback for SendMailwithAttachment, the first of the operations that carry the
        ''' AuthHeaderValue header.
        ''' </summary>
        Private SendMailwithAttachmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendMailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for SendAllMail. Its Completed event carries no result, because the web
        ''' method returns nothing.
        ''' </summary>
        Private SendAllMailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendAllMail_WithTableOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddAllMailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getClientOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertbVATFeedBackOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertDemoFeedbackOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getBalanceSMSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private newgetBalanceSMSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for SendBulkSMSWithoutDelete, one of several operations that take the
        ''' same seven-argument message shape.
        ''' </summary>
        Private SendBulkSMSWithoutDeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendBulkSMSWithoutDeletenewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ActivateSenderIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendBulkSMSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendPendingSMSNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendPendingSMSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPendingSMSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private newGetPendingSMSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateSMSCreditOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getReportDateWiseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Fields with a 1 suffix serve the second overload of a report method. The two overloads
        ''' behind one .NET name are separate operations with separate keys, so each needs its own
        ''' callback and event.
        ''' </summary>
        Private getReportDateWise1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getReportMobileNumberwiseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getReportMobileNumberwise1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getReportTextwiseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getReportTextwise1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getReportNameWiseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getReportNameWise1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsValidUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NewIsValidUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getEventCalanderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getEventMasterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ActivateSMSServiceDealerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private test11OperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckLastRegistrationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private testSMSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDomainDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSMSSenderNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setSMSSenderNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteSMSSenderNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalculateTaxOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when a caller assigned UseDefaultCredentials, or when the constructor found a
        ''' non-local endpoint. The Url setter may switch default credentials off only while this is
        ''' False. The constructor and the UseDefaultCredentials setter write it; the Url setter
        ''' only reads it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through Me reaches the shadowed Url setter below, which compares the new
            ' value with the one already in the base class before storing it.
            Me.Url = My.MySettings.Default.QUATANO_com_lansavia_www_Service1
            ' Only a localhost endpoint on a port of 1024 or above counts as local here.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Left False so the Url setter can undo this automatic choice if the proxy is
                ' later pointed at a non-local host.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any non-local endpoint is treated as if the caller had chosen credentials, so
                ' the Url setter never changes them for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Header object sent with the operations marked by SoapHeaderAttribute("AuthHeaderValue").
        ''' Those attributes name this property as a string. Renaming it compiles, but the header
        ''' lookup then fails when the proxy first reflects over its methods.
        ''' </summary>
        Public Property AuthHeaderValue() As AuthHeader
            Get
                Return Me.authHeaderValueField
            End Get
            Set
                Me.authHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base Url so that moving away from a local endpoint can cancel the credential
        ''' default set in the constructor. It shadows rather than overrides. Code holding the proxy
        ''' as a SoapHttpClientProtocol reaches the base property directly and skips this check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current endpoint is local, the credential
                ' choice was automatic, and the new endpoint is not local. Example: changing
                ' localhost:8080 to a remote host turns default credentials off. Changing
                ' localhost:8080 to localhost:9090 keeps them, since both pass the local test.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so useDefaultCredentialsSetExplicitly
                    ' stays False. Going through the shadowed setter would wrongly mark this
                    ' automatic change as the caller's own choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the test, because the test has to compare against the old
                ' endpoint still held in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment by a caller, True or False, records the
        ''' choice as explicit. After that, the Url setter never overrides it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set after the value so that even assigning the value already in force counts as
                ' an explicit decision.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the private On...OperationCompleted handlers. Those handlers check for
        ''' subscribers only when the reply arrives, so a handler attached just after the Async call
        ''' still receives the result if it is attached before completion.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event SendMailwithAttachmentCompleted As SendMailwithAttachmentCompletedEventHandler
        
        Public Event SendMailCompleted As SendMailCompletedEventHandler
        
        ''' <summary>
        ''' Operations whose web method returns nothing raise plain AsyncCompletedEventArgs.
        ''' Handlers of this event and the other Sub-based events get only Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Public Event SendAllMailCompleted As SendAllMailCompletedEventHandler
        
        Public Event SendAllMail_WithTableCompleted As SendAllMail_WithTableCompletedEventHandler
        
        Public Event AddAllMailsCompleted As AddAllMailsCompletedEventHandler
        
        Public Event getClientCompleted As getClientCompletedEventHandler
        
        Public Event InsertbVATFeedBackCompleted As InsertbVATFeedBackCompletedEventHandler
        
        Public Event InsertDemoFeedbackCompleted As InsertDemoFeedbackCompletedEventHandler
        
        Public Event getBalanceSMSCompleted As getBalanceSMSCompletedEventHandler
        
        Public Event newgetBalanceSMSCompleted As newgetBalanceSMSCompletedEventHandler
        
        Public Event SendBulkSMSWithoutDeleteCompleted As SendBulkSMSWithoutDeleteCompletedEventHandler
        
        Public Event SendBulkSMSWithoutDeletenewCompleted As SendBulkSMSWithoutDeletenewCompletedEventHandler
        
        Public Event ActivateSenderIDCompleted As ActivateSenderIDCompletedEventHandler
        
        Public Event SendBulkSMSCompleted As SendBulkSMSCompletedEventHandler
        
        Public Event SendPendingSMSNewCompleted As SendPendingSMSNewCompletedEventHandler
        
        Public Event SendPendingSMSCompleted As SendPendingSMSCompletedEventHandler
        
        Public Event GetPendingSMSCompleted As GetPendingSMSCompletedEventHandler
        
        Public Event newGetPendingSMSCompleted As newGetPendingSMSCompletedEventHandler
        
        Public Event UpdateSMSCreditCompleted As UpdateSMSCreditCompletedEventHandler
        
        ''' <summary>
        ''' getReportDateWiseCompleted reports the four-argument overload and
        ''' getReportDateWise1Completed the three-argument one. The same split applies to the
        ''' mobile-number, text and name reports below.
        ''' </summary>
        Public Event getReportDateWiseCompleted As getReportDateWiseCompletedEventHandler
        
        Public Event getReportDateWise1Completed As getReportDateWise1CompletedEventHandler
        
        Public Event getReportMobileNumberwiseCompleted As getReportMobileNumberwiseCompletedEventHandler
        
        Public Event getReportMobileNumberwise1Completed As getReportMobileNumberwise1CompletedEventHandler
        
        Public Event getReportTextwiseCompleted As getReportTextwiseCompletedEventHandler
        
        Public Event getReportTextwise1Completed As getReportTextwise1CompletedEventHandler
        
        Public Event getReportNameWiseCompleted As getReportNameWiseCompletedEventHandler
        
        Public Event getReportNameWise1Completed As getReportNameWise1CompletedEventHandler
        
        Public Event IsValidUserCompleted As IsValidUserCompletedEventHandler
        
        Public Event NewIsValidUserCompleted As NewIsValidUserCompletedEventHandler
        
        Public Event getEventCalanderCompleted As getEventCalanderCompletedEventHandler
        
        Public Event getEventMasterCompleted As getEventMasterCompletedEventHandler
        
        Public Event ActivateSMSServiceDealerCompleted As ActivateSMSServiceDealerCompletedEventHandler
        
        Public Event test11Completed As test11CompletedEventHandler
        
        Public Event CheckLastRegistrationCompleted As CheckLastRegistrationCompletedEventHandler
        
        Public Event testSMSCompleted As testSMSCompletedEventHandler
        
        Public Event getDomainDetailCompleted As getDomainDetailCompletedEventHandler
        
        Public Event getSMSSenderNameCompleted As getSMSSenderNameCompletedEventHandler
        
        Public Event setSMSSenderNameCompleted As setSMSSenderNameCompletedEventHandler
        
        Public Event DeleteSMSSenderNameCompleted As DeleteSMSSenderNameCompletedEventHandler
        
        Public Event CalculateTaxCompleted As CalculateTaxCompletedEventHandler
        
        ''' <summary>
        ''' Calls the parameterless HelloWorld operation and blocks until the reply arrives. Invoke
        ''' returns the unwrapped response values in an array whose first slot holds the string
        ''' result. A SOAP fault surfaces as a SoapException and a transport failure as a
        ''' WebException, both thrown from Invoke rather than returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is an empty argument array, matching an operation that takes no
            ' parameters.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' CType leaves Nothing as Nothing, so an empty response element reaches the caller as
            ' Nothing rather than an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state, so handlers see UserState as
        ''' Nothing and cannot tell overlapping calls apart by it.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call as a background request and returns at once. A non-Nothing userState
        ''' tags the call for CancelAsync and for the handler. The framework refuses a second
        ''' outstanding call that reuses a non-Nothing state still in flight.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' The framework posts the cached callback through the synchronization context captured
            ' here. In Windows Forms, the Completed event therefore runs on the thread that
            ' started the call, normally the UI thread, and handlers may touch controls directly.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the framework's InvokeCompletedEventArgs as Object and forwards it as the typed
        ''' HelloWorldCompleted event.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden delegate behind the event. When nobody has
            ' subscribed it is Nothing, and the reply is dropped without building event arguments.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are handed on unchanged, even when Error
                ' is set or the call was cancelled. Any check of those flags is left to the event
                ' arguments or the handler.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends four strings to the SendMailwithAttachment operation together with the
        ''' AuthHeaderValue header, and returns the service's string reply unchanged. Only sender,
        ''' recipient, subject and body travel; no file data is passed. The recipient parameter is
        ''' named ToString, which hides Object.ToString inside this method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendMailwithAttachment", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
        Public Function SendMailwithAttachment(ByVal From As String, ByVal ToString As String, ByVal Subject As String, ByVal Body As String) As String
            ' The array order must match the parameter order. In the wrapped style, each slot
            ' becomes a child element named after the parameter in the same position.
            Dim results() As Object = Me.Invoke("SendMailwithAttachment", New Object() {From, ToString, Subject, Body})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SendMailwithAttachmentAsync(ByVal From As String, ByVal ToString As String, ByVal Subject As String, ByVal Body As String)
            Me.SendMailwithAttachmentAsync(From, ToString, Subject, Body, Nothing)
        End Sub
        
        ''' <summary>
        ''' Background form of SendMailwithAttachment. The string reply reaches handlers through
        ''' SendMailwithAttachmentCompletedEventArgs instead of a return value, and the header is
        ''' attached just as in the blocking call.
        ''' </summary>
        Public Overloads Sub SendMailwithAttachmentAsync(ByVal From As String, ByVal ToString As String, ByVal Subject As String, ByVal Body As String, ByVal userState As Object)
            If (Me.SendMailwithAttachmentOperationCompleted Is Nothing) Then
                Me.SendMailwithAttachmentOperationCompleted = AddressOf Me.OnSendMailwithAttachmentOperationCompleted
            End If
            Me.InvokeAsync("SendMailwithAttachment", New Object() {From, ToString, Subject, Body}, Me.SendMailwithAttachmentOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendMailwithAttachmentOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendMailwithAttachmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the typed arguments from the raw result array so handlers receive the
                ' reply without indexing Results themselves.
                RaiseEvent SendMailwithAttachmentCompleted(Me, New SendMailwithAttachmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same four strings and header as SendMailwithAttachment, but aimed at the SendMail
        ''' operation. The returned string is the service's reply, passed back without
        ''' interpretation, so callers decide what counts as success.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendMail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
        Public Function SendMail(ByVal From As String, ByVal ToString As String, ByVal Subject As String, ByVal Body As String) As String
            Dim results() As Object = Me.Invoke("SendMail", New Object() {From, ToString, Subject, Body})
            ' An empty response element yields Nothing here, so callers should not assume a
            ' non-empty reply.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SendMailAsync(ByVal From As String, ByVal ToString As String, ByVal Subject As String, ByVal Body As String)
            Me.SendMailAsync(From, ToString, Subject, Body, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reuses the cached SendMail callback. Several SendMail calls may run at once as long as
        ''' each non-Nothing userState differs.
        ''' </summary>
        Public Overloads Sub SendMailAsync(ByVal From As String, ByVal ToString As String, ByVal Subject As String, ByVal Body As String, ByVal userState As Object)
            If (Me.SendMailOperationCompleted Is Nothing) Then
                Me.SendMailOperationCompleted = AddressOf Me.OnSendMailOperationCompleted
            End If
            Me.InvokeAsync("SendMail", New Object() {From, ToString, Subject, Body}, Me.SendMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendMailCompleted(Me, New SendMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Posts a whole DataSet with one subject and body, without a header. The DataSet travels
        ''' as XML carrying both its schema and its rows, so a large DataSet makes a large request.
        ''' Nothing comes back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendAllMail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendAllMail(ByVal DS As DataSet, ByVal Subject As String, ByVal Body As String)
            ' The result array is discarded because the operation returns nothing. Failures still
            ' arrive as exceptions from Invoke.
            Me.Invoke("SendAllMail", New Object() {DS, Subject, Body})
        End Sub
        
        Public Overloads Sub SendAllMailAsync(ByVal DS As DataSet, ByVal Subject As String, ByVal Body As String)
            Me.SendAllMailAsync(DS, Subject, Body, Nothing)
        End Sub
        
        Public Overloads Sub SendAllMailAsync(ByVal DS As DataSet, ByVal Subject As String, ByVal Body As String, ByVal userState As Object)
            If (Me.SendAllMailOperationCompleted Is Nothing) Then
                Me.SendAllMailOperationCompleted = AddressOf Me.OnSendAllMailOperationCompleted
            End If
            ' The DataSet is serialized when the background request is written. Changing it from
            ' another thread while the call is pending can change what is sent.
            Me.InvokeAsync("SendAllMail", New Object() {DS, Subject, Body}, Me.SendAllMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendAllMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendAllMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A Sub operation has no results to read, so plain AsyncCompletedEventArgs carries
                ' only the error, the cancel flag and the state.
                RaiseEvent SendAllMailCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Asks the SendAllMail_WithTable operation to mail using a product value, two serial
        ''' bounds, a sender field, a subject, a body and a user name. The str prefixes on the first
        ''' three parameters do not match their type. All three are Double and are sent as numbers,
        ''' so callers holding text must convert it first. Nothing is returned and no header is
        ''' sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendAllMail_WithTable", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendAllMail_WithTable(ByVal strProductID As Double, ByVal strStartSl As Double, ByVal strToSl As Double, ByVal FromField As String, ByVal Subject As String, ByVal Body As String, ByVal UserName As String)
            ' Example: strProductID 5, strStartSl 1 and strToSl 100 go out as three numeric
            ' elements in that order, followed by the four strings.
            Me.Invoke("SendAllMail_WithTable", New Object() {strProductID, strStartSl, strToSl, FromField, Subject, Body, UserName})
        End Sub
        
        Public Overloads Sub SendAllMail_WithTableAsync(ByVal strProductID As Double, ByVal strStartSl As Double, ByVal strToSl As Double, ByVal FromField As String, ByVal Subject As String, ByVal Body As String, ByVal UserName As String)
            Me.SendAllMail_WithTableAsync(strProductID, strStartSl, strToSl, FromField, Subject, Body, UserName, Nothing)
        End Sub
        
        Public Overloads Sub SendAllMail_WithTableAsync(ByVal strProductID As Double, ByVal strStartSl As Double, ByVal strToSl As Double, ByVal FromField As String, ByVal Subject As String, ByVal Body As String, ByVal UserName As String, ByVal userState As Object)
            If (Me.SendAllMail_WithTableOperationCompleted Is Nothing) Then
                Me.SendAllMail_WithTableOperationCompleted = AddressOf Me.OnSendAllMail_WithTableOperationCompleted
            End If
            Me.InvokeAsync("SendAllMail_WithTable", New Object() {strProductID, strStartSl, strToSl, FromField, Subject, Body, UserName}, Me.SendAllMail_WithTableOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendAllMail_WithTableOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendAllMail_WithTableCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Completion of this mailing carries only the error, the cancel flag and the
                ' state. A handler cannot learn from it how many messages were sent.
                RaiseEvent SendAllMail_WithTableCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a single string plus a Double product id. Despite the alist prefix, the first
        ''' parameter is one string, so any list has to be joined into that string before the call,
        ''' in whatever form the service expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AddAllMails", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AddAllMails(ByVal alist_Emails As String, ByVal ProductID As Double)
            ' No header and no result. Success is shown only by the absence of an exception.
            Me.Invoke("AddAllMails", New Object() {alist_Emails, ProductID})
        End Sub
        
        Public Overloads Sub AddAllMailsAsync(ByVal alist_Emails As String, ByVal ProductID As Double)
            Me.AddAllMailsAsync(alist_Emails, ProductID, Nothing)
        End Sub
        
        Public Overloads Sub AddAllMailsAsync(ByVal alist_Emails As String, ByVal ProductID As Double, ByVal userState As Object)
            If (Me.AddAllMailsOperationCompleted Is Nothing) Then
                Me.AddAllMailsOperationCompleted = AddressOf Me.OnAddAllMailsOperationCompleted
            End If
            Me.InvokeAsync("AddAllMails", New Object() {alist_Emails, ProductID}, Me.AddAllMailsOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddAllMailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddAllMailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddAllMailsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the CDKEY and publicToken strings to getClient and returns the string reply. No
        ''' header is attached, so these two values are all the service receives from the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getClient", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getClient(ByVal CDKEY As String, ByVal publicToken As String) As String
            Dim results() As Object = Me.Invoke("getClient", New Object() {CDKEY, publicToken})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getClientAsync(ByVal CDKEY As String, ByVal publicToken As String)
            Me.getClientAsync(CDKEY, publicToken, Nothing)
        End Sub
        
        Public Overloads Sub getClientAsync(ByVal CDKEY As String, ByVal publicToken As String, ByVal userState As Object)
            If (Me.getClientOperationCompleted Is Nothing) Then
                Me.getClientOperationCompleted = AddressOf Me.OngetClientOperationCompleted
            End If
            ' The same two strings are sent in the background. The string reply then arrives
            ' through getClientCompletedEventArgs on the calling thread's context.
            Me.InvokeAsync("getClient", New Object() {CDKEY, publicToken}, Me.getClientOperationCompleted, userState)
        End Sub
        
        Private Sub OngetClientOperationCompleted(ByVal arg As Object)
            If (Not (Me.getClientCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getClientCompleted(Me, New getClientCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Stores six contact strings through InsertbVATFeedBack. Nothing is returned, so the only
        ''' sign of failure is an exception from Invoke or the Error property of the completion
        ''' event.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertbVATFeedBack", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InsertbVATFeedBack(ByVal Name As String, ByVal CompanyName As String, ByVal Address As String, ByVal Phone As String, ByVal Mobile As String, ByVal Email As String)
            ' Values are positional: swapping, for example, Phone and Mobile at a call site still
            ' compiles, but each value lands in the other element.
            Me.Invoke("InsertbVATFeedBack", New Object() {Name, CompanyName, Address, Phone, Mobile, Email})
        End Sub
        
        Public Overloads Sub InsertbVATFeedBackAsync(ByVal Name As String, ByVal CompanyName As String, ByVal Address As String, ByVal Phone As String, ByVal Mobile As String, ByVal Email As String)
            Me.InsertbVATFeedBackAsync(Name, CompanyName, Address, Phone, Mobile, Email, Nothing)
        End Sub
        
        Public Overloads Sub InsertbVATFeedBackAsync(ByVal Name As String, ByVal CompanyName As String, ByVal Address As String, ByVal Phone As String, ByVal Mobile As String, ByVal Email As String, ByVal userState As Object)
            If (Me.InsertbVATFeedBackOperationCompleted Is Nothing) Then
                Me.InsertbVATFeedBackOperationCompleted = AddressOf Me.OnInsertbVATFeedBackOperationCompleted
            End If
            Me.InvokeAsync("InsertbVATFeedBack", New Object() {Name, CompanyName, Address, Phone, Mobile, Email}, Me.InsertbVATFeedBackOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertbVATFeedBackOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertbVATFeedBackCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InsertbVATFeedBackCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends ten values in the listed order to InsertDemoFeedback. ExistingCustomer is a Double
        ''' rather than a Boolean, so the caller supplies the numeric value the service expects. All
        ''' other fields are strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertDemoFeedback", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InsertDemoFeedback(ByVal ContactPerson As String, ByVal CompanyName As String, ByVal Address As String, ByVal Phone As String, ByVal Mobile As String, ByVal Email As String, ByVal Product As String, ByVal ExistingCustomer As Double, ByVal ExecutiveName As String, ByVal DemoFor As String)
            Me.Invoke("InsertDemoFeedback", New Object() {ContactPerson, CompanyName, Address, Phone, Mobile, Email, Product, ExistingCustomer, ExecutiveName, DemoFor})
        End Sub
        
        Public Overloads Sub InsertDemoFeedbackAsync(ByVal ContactPerson As String, ByVal CompanyName As String, ByVal Address As String, ByVal Phone As String, ByVal Mobile As String, ByVal Email As String, ByVal Product As String, ByVal ExistingCustomer As Double, ByVal ExecutiveName As String, ByVal DemoFor As String)
            Me.InsertDemoFeedbackAsync(ContactPerson, CompanyName, Address, Phone, Mobile, Email, Product, ExistingCustomer, ExecutiveName, DemoFor, Nothing)
        End Sub
        
        Public Overloads Sub InsertDemoFeedbackAsync(ByVal ContactPerson As String, ByVal CompanyName As String, ByVal Address As String, ByVal Phone As String, ByVal Mobile As String, ByVal Email As String, ByVal Product As String, ByVal ExistingCustomer As Double, ByVal ExecutiveName As String, ByVal DemoFor As String, ByVal userState As Object)
            If (Me.InsertDemoFeedbackOperationCompleted Is Nothing) Then
                Me.InsertDemoFeedbackOperationCompleted = AddressOf Me.OnInsertDemoFeedbackOperationCompleted
            End If
            ' The ten-value array for the background call is built in the same order as the
            ' blocking one. Any change to the parameter list has to be made in both places.
            Me.InvokeAsync("InsertDemoFeedback", New Object() {ContactPerson, CompanyName, Address, Phone, Mobile, Email, Product, ExistingCustomer, ExecutiveName, DemoFor}, Me.InsertDemoFeedbackOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertDemoFeedbackOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertDemoFeedbackCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InsertDemoFeedbackCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a Double for a Short company id. An id outside the Short range of −32768 to
        ''' 32767 cannot be passed, and converting such a value at the call site throws an overflow
        ''' exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getBalanceSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getBalanceSMS(ByVal CompanyID As Short) As Double
            Dim results() As Object = Me.Invoke("getBalanceSMS", New Object() {CompanyID})
            ' CType unboxes the Double from the response. If the element were absent, results(0)
            ' would be Nothing, and the cast would give 0 rather than an error.
            Return CType(results(0),Double)
        End Function
        
        Public Overloads Sub getBalanceSMSAsync(ByVal CompanyID As Short)
            Me.getBalanceSMSAsync(CompanyID, Nothing)
        End Sub
        
        Public Overloads Sub getBalanceSMSAsync(ByVal CompanyID As Short, ByVal userState As Object)
            If (Me.getBalanceSMSOperationCompleted Is Nothing) Then
                Me.getBalanceSMSOperationCompleted = AddressOf Me.OngetBalanceSMSOperationCompleted
            End If
            Me.InvokeAsync("getBalanceSMS", New Object() {CompanyID}, Me.getBalanceSMSOperationCompleted, userState)
        End Sub
        
        Private Sub OngetBalanceSMSOperationCompleted(ByVal arg As Object)
            If (Not (Me.getBalanceSMSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Double result travels inside getBalanceSMSCompletedEventArgs. Handlers
                ' should look at Error before trusting it.
                RaiseEvent getBalanceSMSCompleted(Me, New getBalanceSMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Variant of getBalanceSMS that also sends a Short Place value. The two map to different
        ''' server operations, so switching a call site from one to the other changes which routine
        ''' answers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/newgetBalanceSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function newgetBalanceSMS(ByVal CompanyID As Short, ByVal Place As Short) As Double
            Dim results() As Object = Me.Invoke("newgetBalanceSMS", New Object() {CompanyID, Place})
            ' As in getBalanceSMS, a missing result element comes back as 0.
            Return CType(results(0),Double)
        End Function
        
        Public Overloads Sub newgetBalanceSMSAsync(ByVal CompanyID As Short, ByVal Place As Short)
            Me.newgetBalanceSMSAsync(CompanyID, Place, Nothing)
        End Sub
        
        Public Overloads Sub newgetBalanceSMSAsync(ByVal CompanyID As Short, ByVal Place As Short, ByVal userState As Object)
            If (Me.newgetBalanceSMSOperationCompleted Is Nothing) Then
                Me.newgetBalanceSMSOperationCompleted = AddressOf Me.OnnewgetBalanceSMSOperationCompleted
            End If
            Me.InvokeAsync("newgetBalanceSMS", New Object() {CompanyID, Place}, Me.newgetBalanceSMSOperationCompleted, userState)
        End Sub
        
        Private Sub OnnewgetBalanceSMSOperationCompleted(ByVal arg As Object)
            If (Not (Me.newgetBalanceSMSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent newgetBalanceSMSCompleted(Me, New newgetBalanceSMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends text messages for one company. MobileDetail is a single string carrying the
        ''' recipient data, and AdminId is a Double, followed by the message text, a sender value, a
        ''' sender number and a salutation. It returns nothing and sends no header. The outcome can
        ''' only be seen through other calls, such as the reports or pending counts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendBulkSMSWithoutDelete", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendBulkSMSWithoutDelete(ByVal CompanyID As Short, ByVal MobileDetail As String, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String)
            ' The parameter named sender is message data sent to the service. It is unrelated to
            ' the sender argument that event handlers receive.
            Me.Invoke("SendBulkSMSWithoutDelete", New Object() {CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation})
        End Sub
        
        Public Overloads Sub SendBulkSMSWithoutDeleteAsync(ByVal CompanyID As Short, ByVal MobileDetail As String, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String)
            Me.SendBulkSMSWithoutDeleteAsync(CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation, Nothing)
        End Sub
        
        Public Overloads Sub SendBulkSMSWithoutDeleteAsync(ByVal CompanyID As Short, ByVal MobileDetail As String, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String, ByVal userState As Object)
            If (Me.SendBulkSMSWithoutDeleteOperationCompleted Is Nothing) Then
                Me.SendBulkSMSWithoutDeleteOperationCompleted = AddressOf Me.OnSendBulkSMSWithoutDeleteOperationCompleted
            End If
            ' The seven values are captured into the array when this line runs, so later changes
            ' to the caller's variables do not affect the request.
            Me.InvokeAsync("SendBulkSMSWithoutDelete", New Object() {CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation}, Me.SendBulkSMSWithoutDeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendBulkSMSWithoutDeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendBulkSMSWithoutDeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendBulkSMSWithoutDeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same arguments as SendBulkSMSWithoutDelete, except that MobileDetail is an SMSDetail
        ''' object. That object is serialized as a nested XML element instead of a plain string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendBulkSMSWithoutDeletenew", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendBulkSMSWithoutDeletenew(ByVal CompanyID As Short, ByVal MobileDetail As SMSDetail, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String)
            ' SMSDetail is written by XML serialization, so only its public serializable members
            ' reach the service.
            Me.Invoke("SendBulkSMSWithoutDeletenew", New Object() {CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation})
        End Sub
        
        Public Overloads Sub SendBulkSMSWithoutDeletenewAsync(ByVal CompanyID As Short, ByVal MobileDetail As SMSDetail, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String)
            Me.SendBulkSMSWithoutDeletenewAsync(CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation, Nothing)
        End Sub
        
        Public Overloads Sub SendBulkSMSWithoutDeletenewAsync(ByVal CompanyID As Short, ByVal MobileDetail As SMSDetail, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String, ByVal userState As Object)
            If (Me.SendBulkSMSWithoutDeletenewOperationCompleted Is Nothing) Then
                Me.SendBulkSMSWithoutDeletenewOperationCompleted = AddressOf Me.OnSendBulkSMSWithoutDeletenewOperationCompleted
            End If
            Me.InvokeAsync("SendBulkSMSWithoutDeletenew", New Object() {CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation}, Me.SendBulkSMSWithoutDeletenewOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendBulkSMSWithoutDeletenewOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendBulkSMSWithoutDeletenewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendBulkSMSWithoutDeletenewCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one sender name to ActivateSenderID and returns the service's string reply
        ''' unchecked. No header is attached.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ActivateSenderID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateSenderID(ByVal SenderName As String) As String
            Dim results() As Object = Me.Invoke("ActivateSenderID", New Object() {SenderName})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ActivateSenderIDAsync(ByVal SenderName As String)
            Me.ActivateSenderIDAsync(SenderName, Nothing)
        End Sub
        
        Public Overloads Sub ActivateSenderIDAsync(ByVal SenderName As String, ByVal userState As Object)
            If (Me.ActivateSenderIDOperationCompleted Is Nothing) Then
                Me.ActivateSenderIDOperationCompleted = AddressOf Me.OnActivateSenderIDOperationCompleted
            End If
            ' The single-element array still has to be an array, because InvokeAsync always takes
            ' its arguments as Object().
            Me.InvokeAsync("ActivateSenderID", New Object() {SenderName}, Me.ActivateSenderIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateSenderIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivateSenderIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateSenderIDCompleted(Me, New ActivateSenderIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Another operation with the seven-argument bulk-send shape. It differs from
        ''' SendBulkSMSWithoutDelete only in the operation it names, so the method chosen here
        ''' decides which server routine runs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendBulkSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendBulkSMS(ByVal CompanyID As Short, ByVal MobileDetail As String, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String)
            Me.Invoke("SendBulkSMS", New Object() {CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation})
        End Sub
        
        Public Overloads Sub SendBulkSMSAsync(ByVal CompanyID As Short, ByVal MobileDetail As String, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String)
            Me.SendBulkSMSAsync(CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation, Nothing)
        End Sub
        
        Public Overloads Sub SendBulkSMSAsync(ByVal CompanyID As Short, ByVal MobileDetail As String, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String, ByVal userState As Object)
            If (Me.SendBulkSMSOperationCompleted Is Nothing) Then
                Me.SendBulkSMSOperationCompleted = AddressOf Me.OnSendBulkSMSOperationCompleted
            End If
            ' Fire-and-forget from the caller's side. The completion event reports only an error
            ' or a cancellation, never a count or status.
            Me.InvokeAsync("SendBulkSMS", New Object() {CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation}, Me.SendBulkSMSOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendBulkSMSOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendBulkSMSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendBulkSMSCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Asks the service to send the pending messages for a company and Place pair. Nothing is
        ''' returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendPendingSMSNew", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendPendingSMSNew(ByVal CompanyID As Short, ByVal Place As Short)
            Me.Invoke("SendPendingSMSNew", New Object() {CompanyID, Place})
        End Sub
        
        Public Overloads Sub SendPendingSMSNewAsync(ByVal CompanyID As Short, ByVal Place As Short)
            Me.SendPendingSMSNewAsync(CompanyID, Place, Nothing)
        End Sub
        
        Public Overloads Sub SendPendingSMSNewAsync(ByVal CompanyID As Short, ByVal Place As Short, ByVal userState As Object)
            If (Me.SendPendingSMSNewOperationCompleted Is Nothing) Then
                Me.SendPendingSMSNewOperationCompleted = AddressOf Me.OnSendPendingSMSNewOperationCompleted
            End If
            Me.InvokeAsync("SendPendingSMSNew", New Object() {CompanyID, Place}, Me.SendPendingSMSNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendPendingSMSNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendPendingSMSNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendPendingSMSNewCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Form of the pending send without Place. Like SendPendingSMSNew, it returns nothing and
        ''' sends no header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendPendingSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendPendingSMS(ByVal CompanyID As Short)
            Me.Invoke("SendPendingSMS", New Object() {CompanyID})
        End Sub
        
        Public Overloads Sub SendPendingSMSAsync(ByVal CompanyID As Short)
            Me.SendPendingSMSAsync(CompanyID, Nothing)
        End Sub
        
        Public Overloads Sub SendPendingSMSAsync(ByVal CompanyID As Short, ByVal userState As Object)
            If (Me.SendPendingSMSOperationCompleted Is Nothing) Then
                Me.SendPendingSMSOperationCompleted = AddressOf Me.OnSendPendingSMSOperationCompleted
            End If
            Me.InvokeAsync("SendPendingSMS", New Object() {CompanyID}, Me.SendPendingSMSOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendPendingSMSOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendPendingSMSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendPendingSMSCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the company id as Decimal, unlike the Short used by the send and balance
        ''' operations, so a caller passing the same variable to both needs a conversion. The result
        ''' comes back as Short, so it cannot exceed 32767.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPendingSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPendingSMS(ByVal CompanyID As Decimal) As Short
            Dim results() As Object = Me.Invoke("GetPendingSMS", New Object() {CompanyID})
            ' A missing result element casts to 0.
            Return CType(results(0),Short)
        End Function
        
        Public Overloads Sub GetPendingSMSAsync(ByVal CompanyID As Decimal)
            Me.GetPendingSMSAsync(CompanyID, Nothing)
        End Sub
        
        Public Overloads Sub GetPendingSMSAsync(ByVal CompanyID As Decimal, ByVal userState As Object)
            If (Me.GetPendingSMSOperationCompleted Is Nothing) Then
                Me.GetPendingSMSOperationCompleted = AddressOf Me.OnGetPendingSMSOperationCompleted
            End If
            Me.InvokeAsync("GetPendingSMS", New Object() {CompanyID}, Me.GetPendingSMSOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPendingSMSOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPendingSMSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPendingSMSCompleted(Me, New GetPendingSMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds a Short place argument to GetPendingSMS. Parameter names become element names in
        ''' the wrapped style, so the lower-case place is sent exactly as written and must match the
        ''' service's casing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/newGetPendingSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function newGetPendingSMS(ByVal CompanyID As Decimal, ByVal place As Short) As Short
            Dim results() As Object = Me.Invoke("newGetPendingSMS", New Object() {CompanyID, place})
            Return CType(results(0),Short)
        End Function
        
        Public Overloads Sub newGetPendingSMSAsync(ByVal CompanyID As Decimal, ByVal place As Short)
            Me.newGetPendingSMSAsync(CompanyID, place, Nothing)
        End Sub
        
        Public Overloads Sub newGetPendingSMSAsync(ByVal CompanyID As Decimal, ByVal place As Short, ByVal userState As Object)
            If (Me.newGetPendingSMSOperationCompleted Is Nothing) Then
                Me.newGetPendingSMSOperationCompleted = AddressOf Me.OnnewGetPendingSMSOperationCompleted
            End If
            Me.InvokeAsync("newGetPendingSMS", New Object() {CompanyID, place}, Me.newGetPendingSMSOperationCompleted, userState)
        End Sub
        
        Private Sub OnnewGetPendingSMSOperationCompleted(ByVal arg As Object)
            If (Not (Me.newGetPendingSMSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent newGetPendingSMSCompleted(Me, New newGetPendingSMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds a Double amount to a company's credit, records who credited it, and returns the
        ''' service's Boolean. A missing result casts to False, which looks the same as an explicit
        ''' False from the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateSMSCredit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateSMSCredit(ByVal CompanyID As Short, ByVal CreditedValue As Double, ByVal CreditedBy As String) As Boolean
            Dim results() As Object = Me.Invoke("UpdateSMSCredit", New Object() {CompanyID, CreditedValue, CreditedBy})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UpdateSMSCreditAsync(ByVal CompanyID As Short, ByVal CreditedValue As Double, ByVal CreditedBy As String)
            Me.UpdateSMSCreditAsync(CompanyID, CreditedValue, CreditedBy, Nothing)
        End Sub
        
        Public Overloads Sub UpdateSMSCreditAsync(ByVal CompanyID As Short, ByVal CreditedValue As Double, ByVal CreditedBy As String, ByVal userState As Object)
            If (Me.UpdateSMSCreditOperationCompleted Is Nothing) Then
                Me.UpdateSMSCreditOperationCompleted = AddressOf Me.OnUpdateSMSCreditOperationCompleted
            End If
            ' The Boolean outcome of the background call is available only through
            ' UpdateSMSCreditCompletedEventArgs. Nothing here retries or checks it.
            Me.InvokeAsync("UpdateSMSCredit", New Object() {CompanyID, CreditedValue, CreditedBy}, Me.UpdateSMSCreditOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateSMSCreditOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateSMSCreditCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateSMSCreditCompleted(Me, New UpdateSMSCreditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The .NET name and the operation name differ. This four-argument overload is sent as
        ''' newgetReportDateWise and reads newgetReportDateWiseResult, while the three-argument
        ''' overload below goes out as getReportDateWise. Dates travel as Doubles, so caller and
        ''' service must agree on the numeric date form. The report returns as one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/newgetReportDateWise", RequestElementName:="newgetReportDateWise", RequestNamespace:="http://tempuri.org/", ResponseElementName:="newgetReportDateWiseResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getReportDateWise(ByVal CompanyID As Double, ByVal Fromdate As Double, ByVal Todate As Double, ByVal Place As Short) As <System.Xml.Serialization.XmlElementAttribute("newgetReportDateWiseResult")> String
            ' Invoke looks the method up by its local key getReportDateWise. The
            ' SoapDocumentMethod attribute on this overload then supplies the newgetReportDateWise
            ' element and action names.
            Dim results() As Object = Me.Invoke("getReportDateWise", New Object() {CompanyID, Fromdate, Todate, Place})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getReportDateWiseAsync(ByVal CompanyID As Double, ByVal Fromdate As Double, ByVal Todate As Double, ByVal Place As Short)
            Me.getReportDateWiseAsync(CompanyID, Fromdate, Todate, Place, Nothing)
        End Sub
        
        Public Overloads Sub getReportDateWiseAsync(ByVal CompanyID As Double, ByVal Fromdate As Double, ByVal Todate As Double, ByVal Place As Short, ByVal userState As Object)
            If (Me.getReportDateWiseOperationCompleted Is Nothing) Then
                Me.getReportDateWiseOperationCompleted = AddressOf Me.OngetReportDateWiseOperationCompleted
            End If
            ' Uses the same local key as the blocking overload, so both reach
            ' newgetReportDateWise.
            Me.InvokeAsync("getReportDateWise", New Object() {CompanyID, Fromdate, Todate, Place}, Me.getReportDateWiseOperationCompleted, userState)
        End Sub
        
        Private Sub OngetReportDateWiseOperationCompleted(ByVal arg As Object)
            If (Not (Me.getReportDateWiseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getReportDateWiseCompleted(Me, New getReportDateWiseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-argument overload without Place. WebMethod's MessageName gives it the separate
        ''' local key getReportDateWise1, which Invoke and InvokeAsync must use; without it, the two
        ''' overloads would collide under one name. On the wire it is the plain getReportDateWise
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getReportDateWise", RequestElementName:="getReportDateWise", RequestNamespace:="http://tempuri.org/", ResponseElementName:="getReportDateWiseResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getReportDateWise1")>  _
        Public Function getReportDateWise(ByVal CompanyID As Double, ByVal Fromdate As Double, ByVal Todate As Double) As <System.Xml.Serialization.XmlElementAttribute("getReportDateWiseResult")> String
            ' Passing getReportDateWise here instead would select the four-argument overload's
            ' description, and the three values would not match its parameters.
            Dim results() As Object = Me.Invoke("getReportDateWise1", New Object() {CompanyID, Fromdate, Todate})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The 1 suffix keeps this pair apart from getReportDateWiseAsync. The four-argument forms
        ''' of both would otherwise differ only by a Short versus an Object last parameter.
        ''' </summary>
        Public Overloads Sub getReportDateWise1Async(ByVal CompanyID As Double, ByVal Fromdate As Double, ByVal Todate As Double)
            Me.getReportDateWise1Async(CompanyID, Fromdate, Todate, Nothing)
        End Sub
        
        Public Overloads Sub getReportDateWise1Async(ByVal CompanyID As Double, ByVal Fromdate As Double, ByVal Todate As Double, ByVal userState As Object)
            If (Me.getReportDateWise1OperationCompleted Is Nothing) Then
                Me.getReportDateWise1OperationCompleted = AddressOf Me.OngetReportDateWise1OperationCompleted
            End If
            Me.InvokeAsync("getReportDateWise1", New Object() {CompanyID, Fromdate, Todate}, Me.getReportDateWise1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetReportDateWise1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getReportDateWise1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getReportDateWise1Completed(Me, New getReportDateWise1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sent as newgetReportMobileNumberwise with a Place value. The mobile number is a string,
        ''' so leading zeros and any prefix are sent exactly as given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/newgetReportMobileNumberwise", RequestElementName:="newgetReportMobileNumberwise", RequestNamespace:="http://tempuri.org/", ResponseElementName:="newgetReportMobileNumberwiseResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getReportMobileNumberwise(ByVal CompanyID As Double, ByVal MobileNumber As String, ByVal Place As Short) As <System.Xml.Serialization.XmlElementAttribute("newgetReportMobileNumberwiseResult")> String
            ' getReportMobileNumberwise is the local key; the attribute maps it to the new...
            ' element names.
            Dim results() As Object = Me.Invoke("getReportMobileNumberwise", New Object() {CompanyID, MobileNumber, Place})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getReportMobileNumberwiseAsync(ByVal CompanyID As Double, ByVal MobileNumber As String, ByVal Place As Short)
            Me.getReportMobileNumberwiseAsync(CompanyID, MobileNumber, Place, Nothing)
        End Sub
        
        Public Overloads Sub getReportMobileNumberwiseAsync(ByVal CompanyID As Double, ByVal MobileNumber As String, ByVal Place As Short, ByVal userState As Object)
            If (Me.getReportMobileNumberwiseOperationCompleted Is Nothing) Then
                Me.getReportMobileNumberwiseOperationCompleted = AddressOf Me.OngetReportMobileNumberwiseOperationCompleted
            End If
            Me.InvokeAsync("getReportMobileNumberwise", New Object() {CompanyID, MobileNumber, Place}, Me.getReportMobileNumberwiseOperationCompleted, userState)
        End Sub
        
        Private Sub OngetReportMobileNumberwiseOperationCompleted(ByVal arg As Object)
            If (Not (Me.getReportMobileNumberwiseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getReportMobileNumberwiseCompleted(Me, New getReportMobileNumberwiseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The two-argument overload goes out as oldgetReportMobileNumberwise and is keyed locally
        ''' as getReportMobileNumberwise1. Here both the operation name and the local key differ
        ''' from the .NET name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/oldgetReportMobileNumberwise", RequestElementName:="oldgetReportMobileNumberwise", RequestNamespace:="http://tempuri.org/", ResponseElementName:="oldgetReportMobileNumberwiseResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getReportMobileNumberwise1")>  _
        Public Function getReportMobileNumberwise(ByVal CompanyID As Double, ByVal MobileNumber As String) As <System.Xml.Serialization.XmlElementAttribute("oldgetReportMobileNumberwiseResult")> String
            ' The key must be the MessageName, not the method name, for the same reason as in the
            ' date report.
            Dim results() As Object = Me.Invoke("getReportMobileNumberwise1", New Object() {CompanyID, MobileNumber})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getReportMobileNumberwise1Async(ByVal CompanyID As Double, ByVal MobileNumber As String)
            Me.getReportMobileNumberwise1Async(CompanyID, MobileNumber, Nothing)
        End Sub
        
        Public Overloads Sub getReportMobileNumberwise1Async(ByVal CompanyID As Double, ByVal MobileNumber As String, ByVal userState As Object)
            If (Me.getReportMobileNumberwise1OperationCompleted Is Nothing) Then
                Me.getReportMobileNumberwise1OperationCompleted = AddressOf Me.OngetReportMobileNumberwise1OperationCompleted
            End If
            Me.InvokeAsync("getReportMobileNumberwise1", New Object() {CompanyID, MobileNumber}, Me.getReportMobileNumberwise1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetReportMobileNumberwise1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getReportMobileNumberwise1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getReportMobileNumberwise1Completed(Me, New getReportMobileNumberwise1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the search text, company id and Place to newgetReportTextwise and returns the
        ''' report string read from newgetReportTextwiseResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/newgetReportTextwise", RequestElementName:="newgetReportTextwise", RequestNamespace:="http://tempuri.org/", ResponseElementName:="newgetReportTextwiseResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getReportTextwise(ByVal CompanyID As Double, ByVal Text As String, ByVal Place As Short) As <System.Xml.Serialization.XmlElementAttribute("newgetReportTextwiseResult")> String
            Dim results() As Object = Me.Invoke("getReportTextwise", New Object() {CompanyID, Text, Place})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getReportTextwiseAsync(ByVal CompanyID As Double, ByVal Text As String, ByVal Place As Short)
            Me.getReportTextwiseAsync(CompanyID, Text, Place, Nothing)
        End Sub
        
        Public Overloads Sub getReportTextwiseAsync(ByVal CompanyID As Double, ByVal Text As String, ByVal Place As Short, ByVal userState As Object)
            If (Me.getReportTextwiseOperationCompleted Is Nothing) Then
                Me.getReportTextwiseOperationCompleted = AddressOf Me.OngetReportTextwiseOperationCompleted
            End If
            Me.InvokeAsync("getReportTextwise", New Object() {CompanyID, Text, Place}, Me.getReportTextwiseOperationCompleted, userState)
        End Sub
        
        Private Sub OngetReportTextwiseOperationCompleted(ByVal arg As Object)
            If (Not (Me.getReportTextwiseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getReportTextwiseCompleted(Me, New getReportTextwiseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute order differs from the neighbouring overloads but has no effect.
        ''' getReportTextwise1 is the local key, and oldgetReportTextwise is the operation actually
        ''' called.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="getReportTextwise1"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/oldgetReportTextwise", RequestElementName:="oldgetReportTextwise", RequestNamespace:="http://tempuri.org/", ResponseElementName:="oldgetReportTextwiseResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getReportTextwise(ByVal CompanyID As Double, ByVal Text As String) As <System.Xml.Serialization.XmlElementAttribute("oldgetReportTextwiseResult")> String
            ' Two-value form without Place. The reply is read from the oldgetReportTextwiseResult
            ' element named on the return type.
            Dim results() As Object = Me.Invoke("getReportTextwise1", New Object() {CompanyID, Text})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getReportTextwise1Async(ByVal CompanyID As Double, ByVal Text As String)
            Me.getReportTextwise1Async(CompanyID, Text, Nothing)
        End Sub
        
        Public Overloads Sub getReportTextwise1Async(ByVal CompanyID As Double, ByVal Text As String, ByVal userState As Object)
            If (Me.getReportTextwise1OperationCompleted Is Nothing) Then
                Me.getReportTextwise1OperationCompleted = AddressOf Me.OngetReportTextwise1OperationCompleted
            End If
            Me.InvokeAsync("getReportTextwise1", New Object() {CompanyID, Text}, Me.getReportTextwise1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetReportTextwise1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getReportTextwise1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getReportTextwise1Completed(Me, New getReportTextwise1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The .NET name uses NameWise, but the elements use Namewise. XML names are
        ''' case-sensitive, so the strings in the attribute, not the method name, have to match the
        ''' service exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/newgetReportNamewise", RequestElementName:="newgetReportNamewise", RequestNamespace:="http://tempuri.org/", ResponseElementName:="newgetReportNamewiseResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getReportNameWise(ByVal CompanyID As Double, ByVal Name As String, ByVal Place As Short) As <System.Xml.Serialization.XmlElementAttribute("newgetReportNamewiseResult")> String
            ' Invoke's key keeps the .NET spelling getReportNameWise, since it only selects the
            ' local method description.
            Dim results() As Object = Me.Invoke("getReportNameWise", New Object() {CompanyID, Name, Place})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getReportNameWiseAsync(ByVal CompanyID As Double, ByVal Name As String, ByVal Place As Short)
            Me.getReportNameWiseAsync(CompanyID, Name, Place, Nothing)
        End Sub
        
        Public Overloads Sub getReportNameWiseAsync(ByVal CompanyID As Double, ByVal Name As String, ByVal Place As Short, ByVal userState As Object)
            If (Me.getReportNameWiseOperationCompleted Is Nothing) Then
                Me.getReportNameWiseOperationCompleted = AddressOf Me.OngetReportNameWiseOperationCompleted
            End If
            Me.InvokeAsync("getReportNameWise", New Object() {CompanyID, Name, Place}, Me.getReportNameWiseOperationCompleted, userState)
        End Sub
        
        Private Sub OngetReportNameWiseOperationCompleted(ByVal arg As Object)
            If (Not (Me.getReportNameWiseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getReportNameWiseCompleted(Me, New getReportNameWiseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-argument form sent as oldgetReportNamewise under the local key getReportNameWise1.
        ''' The reply comes from oldgetReportNamewiseResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/oldgetReportNamewise", RequestElementName:="oldgetReportNamewise", RequestNamespace:="http://tempuri.org/", ResponseElementName:="oldgetReportNamewiseResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="getReportNameWise1")>  _
        Public Function getReportNameWise(ByVal CompanyID As Double, ByVal Name As String) As <System.Xml.Serialization.XmlElementAttribute("oldgetReportNamewiseResult")> String
            Dim results() As Object = Me.Invoke("getReportNameWise1", New Object() {CompanyID, Name})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getReportNameWise1Async(ByVal CompanyID As Double, ByVal Name As String)
            Me.getReportNameWise1Async(CompanyID, Name, Nothing)
        End Sub
        
        Public Overloads Sub getReportNameWise1Async(ByVal CompanyID As Double, ByVal Name As String, ByVal userState As Object)
            If (Me.getReportNameWise1OperationCompleted Is Nothing) Then
                Me.getReportNameWise1OperationCompleted = AddressOf Me.OngetReportNameWise1OperationCompleted
            End If
            ' Background calls of the two name reports can run side by side, because each has its
            ' own callback field and event.
            Me.InvokeAsync("getReportNameWise1", New Object() {CompanyID, Name}, Me.getReportNameWise1OperationCompleted, userState)
        End Sub
        
        Private Sub OngetReportNameWise1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getReportNameWise1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getReportNameWise1Completed(Me, New getReportNameWise1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the company id, admin user name and password in the request body, with no header,
        ''' and returns a Double. The meaning of the number is set by the service and is not
        ''' interpreted here. A missing result casts to 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsValidUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsValidUser(ByVal CompanyID As Short, ByVal AdminUserName As String, ByVal AdminPassword As String) As Double
            Dim results() As Object = Me.Invoke("IsValidUser", New Object() {CompanyID, AdminUserName, AdminPassword})
            Return CType(results(0),Double)
        End Function
        
        Public Overloads Sub IsValidUserAsync(ByVal CompanyID As Short, ByVal AdminUserName As String, ByVal AdminPassword As String)
            Me.IsValidUserAsync(CompanyID, AdminUserName, AdminPassword, Nothing)
        End Sub
        
        Public Overloads Sub IsValidUserAsync(ByVal CompanyID As Short, ByVal AdminUserName As String, ByVal AdminPassword As String, ByVal userState As Object)
            If (Me.IsValidUserOperationCompleted Is Nothing) Then
                Me.IsValidUserOperationCompleted = AddressOf Me.OnIsValidUserOperationCompleted
            End If
            ' The credentials are copied into the argument array now. Clearing the caller's
            ' variables afterwards does not stop them being sent.
            Me.InvokeAsync("IsValidUser", New Object() {CompanyID, AdminUserName, AdminPassword}, Me.IsValidUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsValidUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsValidUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsValidUserCompleted(Me, New IsValidUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Variant of IsValidUser that adds a Short Place value and calls the NewIsValidUser
        ''' operation. The result is again a Double passed back unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/NewIsValidUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NewIsValidUser(ByVal CompanyID As Short, ByVal AdminUserName As String, ByVal AdminPassword As String, ByVal Place As Short) As Double
            Dim results() As Object = Me.Invoke("NewIsValidUser", New Object() {CompanyID, AdminUserName, AdminPassword, Place})
            Return CType(results(0),Double)
        End Function
        
        Public Overloads Sub NewIsValidUserAsync(ByVal CompanyID As Short, ByVal AdminUserName As String, ByVal AdminPassword As String, ByVal Place As Short)
            Me.NewIsValidUserAsync(CompanyID, AdminUserName, AdminPassword, Place, Nothing)
        End Sub
        
        Public Overloads Sub NewIsValidUserAsync(ByVal CompanyID As Short, ByVal AdminUserName As String, ByVal AdminPassword As String, ByVal Place As Short, ByVal userState As Object)
            If (Me.NewIsValidUserOperationCompleted Is Nothing) Then
                Me.NewIsValidUserOperationCompleted = AddressOf Me.OnNewIsValidUserOperationCompleted
            End If
            Me.InvokeAsync("NewIsValidUser", New Object() {CompanyID, AdminUserName, AdminPassword, Place}, Me.NewIsValidUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnNewIsValidUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.NewIsValidUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NewIsValidUserCompleted(Me, New NewIsValidUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches a DataSet with no arguments. The response carries schema and rows. An empty
        ''' response element yields Nothing, so callers should check the result before reading its
        ''' Tables.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getEventCalander", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getEventCalander() As DataSet
            Dim results() As Object = Me.Invoke("getEventCalander", New Object(-1) {})
            ' CType does not copy the DataSet. The caller receives the instance the deserializer
            ' built.
            Return CType(results(0),DataSet)
        End Function
        
        Public Overloads Sub getEventCalanderAsync()
            Me.getEventCalanderAsync(Nothing)
        End Sub
        
        Public Overloads Sub getEventCalanderAsync(ByVal userState As Object)
            If (Me.getEventCalanderOperationCompleted Is Nothing) Then
                Me.getEventCalanderOperationCompleted = AddressOf Me.OngetEventCalanderOperationCompleted
            End If
            Me.InvokeAsync("getEventCalander", New Object(-1) {}, Me.getEventCalanderOperationCompleted, userState)
        End Sub
        
        Private Sub OngetEventCalanderOperationCompleted(ByVal arg As Object)
            If (Not (Me.getEventCalanderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getEventCalanderCompleted(Me, New getEventCalanderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as getEventCalander for the getEventMaster operation: no arguments, DataSet
        ''' result, Nothing on an empty element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getEventMaster", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getEventMaster() As DataSet
            Dim results() As Object = Me.Invoke("getEventMaster", New Object(-1) {})
            Return CType(results(0),DataSet)
        End Function
        
        Public Overloads Sub getEventMasterAsync()
            Me.getEventMasterAsync(Nothing)
        End Sub
        
        Public Overloads Sub getEventMasterAsync(ByVal userState As Object)
            If (Me.getEventMasterOperationCompleted Is Nothing) Then
                Me.getEventMasterOperationCompleted = AddressOf Me.OngetEventMasterOperationCompleted
            End If
            Me.InvokeAsync("getEventMaster", New Object(-1) {}, Me.getEventMasterOperationCompleted, userState)
        End Sub
        
        Private Sub OngetEventMasterOperationCompleted(ByVal arg As Object)
            If (Not (Me.getEventMasterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getEventMasterCompleted(Me, New getEventMasterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends fourteen strings with the AuthHeaderValue header: contact, company, address, city,
        ''' state, pin code, two phones, mobile, email, a source product and three CD keys. The
        ''' Integer the service returns is passed back unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ActivateSMSServiceDealer", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
        Public Function ActivateSMSServiceDealer(ByVal ContactName As String, ByVal CompanyName As String, ByVal Address As String, ByVal City As String, ByVal State As String, ByVal PinCode As String, ByVal Ph1 As String, ByVal Ph2 As String, ByVal Mobile As String, ByVal Email As String, ByVal ProductFrom As String, ByVal CDKey1 As String, ByVal CDKey2 As String, ByVal CDKey3 As String) As Integer
            Dim results() As Object = Me.Invoke("ActivateSMSServiceDealer", New Object() {ContactName, CompanyName, Address, City, State, PinCode, Ph1, Ph2, Mobile, Email, ProductFrom, CDKey1, CDKey2, CDKey3})
            ' A missing result element casts to 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub ActivateSMSServiceDealerAsync(ByVal ContactName As String, ByVal CompanyName As String, ByVal Address As String, ByVal City As String, ByVal State As String, ByVal PinCode As String, ByVal Ph1 As String, ByVal Ph2 As String, ByVal Mobile As String, ByVal Email As String, ByVal ProductFrom As String, ByVal CDKey1 As String, ByVal CDKey2 As String, ByVal CDKey3 As String)
            Me.ActivateSMSServiceDealerAsync(ContactName, CompanyName, Address, City, State, PinCode, Ph1, Ph2, Mobile, Email, ProductFrom, CDKey1, CDKey2, CDKey3, Nothing)
        End Sub
        
        Public Overloads Sub ActivateSMSServiceDealerAsync(ByVal ContactName As String, ByVal CompanyName As String, ByVal Address As String, ByVal City As String, ByVal State As String, ByVal PinCode As String, ByVal Ph1 As String, ByVal Ph2 As String, ByVal Mobile As String, ByVal Email As String, ByVal ProductFrom As String, ByVal CDKey1 As String, ByVal CDKey2 As String, ByVal CDKey3 As String, ByVal userState As Object)
            If (Me.ActivateSMSServiceDealerOperationCompleted Is Nothing) Then
                Me.ActivateSMSServiceDealerOperationCompleted = AddressOf Me.OnActivateSMSServiceDealerOperationCompleted
            End If
            ' The header is attached to the background request in the same way as to the blocking
            ' one. AuthHeaderValue has to be set before this line runs.
            Me.InvokeAsync("ActivateSMSServiceDealer", New Object() {ContactName, CompanyName, Address, City, State, PinCode, Ph1, Ph2, Mobile, Email, ProductFrom, CDKey1, CDKey2, CDKey3}, Me.ActivateSMSServiceDealerOperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateSMSServiceDealerOperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivateSMSServiceDealerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateSMSServiceDealerCompleted(Me, New ActivateSMSServiceDealerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameterless call that still sends the AuthHeaderValue header, so the header is the
        ''' only input the service receives. The string reply is returned as is.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/test11", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function test11() As String
            Dim results() As Object = Me.Invoke("test11", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub test11Async()
            Me.test11Async(Nothing)
        End Sub
        
        Public Overloads Sub test11Async(ByVal userState As Object)
            If (Me.test11OperationCompleted Is Nothing) Then
                Me.test11OperationCompleted = AddressOf Me.Ontest11OperationCompleted
            End If
            Me.InvokeAsync("test11", New Object(-1) {}, Me.test11OperationCompleted, userState)
        End Sub
        
        Private Sub Ontest11OperationCompleted(ByVal arg As Object)
            If (Not (Me.test11CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent test11Completed(Me, New test11CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a CD key and a registration key with the header and returns the service's Boolean.
        ''' A missing result casts to False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckLastRegistration", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
        Public Function CheckLastRegistration(ByVal CdKey As String, ByVal RegKey As String) As Boolean
            Dim results() As Object = Me.Invoke("CheckLastRegistration", New Object() {CdKey, RegKey})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CheckLastRegistrationAsync(ByVal CdKey As String, ByVal RegKey As String)
            Me.CheckLastRegistrationAsync(CdKey, RegKey, Nothing)
        End Sub
        
        Public Overloads Sub CheckLastRegistrationAsync(ByVal CdKey As String, ByVal RegKey As String, ByVal userState As Object)
            If (Me.CheckLastRegistrationOperationCompleted Is Nothing) Then
                Me.CheckLastRegistrationOperationCompleted = AddressOf Me.OnCheckLastRegistrationOperationCompleted
            End If
            ' The Boolean outcome is delivered through CheckLastRegistrationCompletedEventArgs.
            ' The calling code has to wait for the event before acting on it.
            Me.InvokeAsync("CheckLastRegistration", New Object() {CdKey, RegKey}, Me.CheckLastRegistrationOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckLastRegistrationOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckLastRegistrationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckLastRegistrationCompleted(Me, New CheckLastRegistrationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same seven arguments as the bulk-send operations but returns a string. It is
        ''' the only operation of that shape whose reply can be inspected directly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/testSMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function testSMS(ByVal CompanyID As Short, ByVal MobileDetail As String, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String) As String
            Dim results() As Object = Me.Invoke("testSMS", New Object() {CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub testSMSAsync(ByVal CompanyID As Short, ByVal MobileDetail As String, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String)
            Me.testSMSAsync(CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation, Nothing)
        End Sub
        
        Public Overloads Sub testSMSAsync(ByVal CompanyID As Short, ByVal MobileDetail As String, ByVal AdminId As Double, ByVal TextMsg As String, ByVal sender As String, ByVal RelianceSenderNo As String, ByVal Salutation As String, ByVal userState As Object)
            If (Me.testSMSOperationCompleted Is Nothing) Then
                Me.testSMSOperationCompleted = AddressOf Me.OntestSMSOperationCompleted
            End If
            Me.InvokeAsync("testSMS", New Object() {CompanyID, MobileDetail, AdminId, TextMsg, sender, RelianceSenderNo, Salutation}, Me.testSMSOperationCompleted, userState)
        End Sub
        
        Private Sub OntestSMSOperationCompleted(ByVal arg As Object)
            If (Not (Me.testSMSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent testSMSCompleted(Me, New testSMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a domain name with the header and returns a DomainDetails object rebuilt from the
        ''' response by XML deserialization. An empty element yields Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getDomainDetail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDomainDetail(ByVal DomainName As String) As DomainDetails
            Dim results() As Object = Me.Invoke("getDomainDetail", New Object() {DomainName})
            ' The cast succeeds only because the response is deserialized into DomainDetails.
            ' Changing the declared return type requires the same change here.
            Return CType(results(0),DomainDetails)
        End Function
        
        Public Overloads Sub getDomainDetailAsync(ByVal DomainName As String)
            Me.getDomainDetailAsync(DomainName, Nothing)
        End Sub
        
        Public Overloads Sub getDomainDetailAsync(ByVal DomainName As String, ByVal userState As Object)
            If (Me.getDomainDetailOperationCompleted Is Nothing) Then
                Me.getDomainDetailOperationCompleted = AddressOf Me.OngetDomainDetailOperationCompleted
            End If
            Me.InvokeAsync("getDomainDetail", New Object() {DomainName}, Me.getDomainDetailOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDomainDetailOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDomainDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDomainDetailCompleted(Me, New getDomainDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a DataSet for a company and Place pair, sent with the header. Callers should
        ''' check for Nothing before reading it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getSMSSenderName", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
        Public Function getSMSSenderName(ByVal CompanyID As Short, ByVal Place As Short) As DataSet
            Dim results() As Object = Me.Invoke("getSMSSenderName", New Object() {CompanyID, Place})
            Return CType(results(0),DataSet)
        End Function
        
        Public Overloads Sub getSMSSenderNameAsync(ByVal CompanyID As Short, ByVal Place As Short)
            Me.getSMSSenderNameAsync(CompanyID, Place, Nothing)
        End Sub
        
        Public Overloads Sub getSMSSenderNameAsync(ByVal CompanyID As Short, ByVal Place As Short, ByVal userState As Object)
            If (Me.getSMSSenderNameOperationCompleted Is Nothing) Then
                Me.getSMSSenderNameOperationCompleted = AddressOf Me.OngetSMSSenderNameOperationCompleted
            End If
            Me.InvokeAsync("getSMSSenderName", New Object() {CompanyID, Place}, Me.getSMSSenderNameOperationCompleted, userState)
        End Sub
        
        Private Sub OngetSMSSenderNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.getSMSSenderNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getSMSSenderNameCompleted(Me, New getSMSSenderNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a sender name and mobile number followed by CompanyID and Place, with the header,
        ''' and returns the service's Boolean. The order differs from most operations, where
        ''' CompanyID comes first, so call sites must follow this signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/setSMSSenderName", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue")>  _
        Public Function setSMSSenderName(ByVal SenderName As String, ByVal MobileNumber As String, ByVal CompanyID As Short, ByVal Place As Short) As Boolean
            Dim results() As Object = Me.Invoke("setSMSSenderName", New Object() {SenderName, MobileNumber, CompanyID, Place})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub setSMSSenderNameAsync(ByVal SenderName As String, ByVal MobileNumber As String, ByVal CompanyID As Short, ByVal Place As Short)
            Me.setSMSSenderNameAsync(SenderName, MobileNumber, CompanyID, Place, Nothing)
        End Sub
        
        Public Overloads Sub setSMSSenderNameAsync(ByVal SenderName As String, ByVal MobileNumber As String, ByVal CompanyID As Short, ByVal Place As Short, ByVal userState As Object)
            If (Me.setSMSSenderNameOperationCompleted Is Nothing) Then
                Me.setSMSSenderNameOperationCompleted = AddressOf Me.OnsetSMSSenderNameOperationCompleted
            End If
            Me.InvokeAsync("setSMSSenderName", New Object() {SenderName, MobileNumber, CompanyID, Place}, Me.setSMSSenderNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetSMSSenderNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.setSMSSenderNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent setSMSSenderNameCompleted(Me, New setSMSSenderNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Deletes by a Double SenderID within a company and Place, with the header, and returns
        ''' the service's Boolean. A missing result casts to False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteSMSSenderName", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteSMSSenderName(ByVal SenderID As Double, ByVal CompanyID As Short, ByVal Place As Short) As Boolean
            Dim results() As Object = Me.Invoke("DeleteSMSSenderName", New Object() {SenderID, CompanyID, Place})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteSMSSenderNameAsync(ByVal SenderID As Double, ByVal CompanyID As Short, ByVal Place As Short)
            Me.DeleteSMSSenderNameAsync(SenderID, CompanyID, Place, Nothing)
        End Sub
        
        Public Overloads Sub DeleteSMSSenderNameAsync(ByVal SenderID As Double, ByVal CompanyID As Short, ByVal Place As Short, ByVal userState As Object)
            If (Me.DeleteSMSSenderNameOperationCompleted Is Nothing) Then
                Me.DeleteSMSSenderNameOperationCompleted = AddressOf Me.OnDeleteSMSSenderNameOperationCompleted
            End If
            Me.InvokeAsync("DeleteSMSSenderName", New Object() {SenderID, CompanyID, Place}, Me.DeleteSMSSenderNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteSMSSenderNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteSMSSenderNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteSMSSenderNameCompleted(Me, New DeleteSMSSenderNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends eighteen values in a fixed order: thirteen Doubles, four strings and a Double
        ''' year. txtAIncome is a String, unlike the other txt values. Each position fills the
        ''' element of the parameter in the same position, so swapping two Double arguments at a
        ''' call site compiles yet sends each value under the other name. The result comes back as a
        ''' string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CalculateTax", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalculateTax(ByVal txtSalary As Double, ByVal txtIFHProperty As Double, ByVal txtBIncome As Double, ByVal txtOthers As Double, ByVal txtOtherIncome As Double, ByVal txtDUs80 As Double, ByVal txtChild As Double, ByVal txtParent As Double, ByVal txtOtherDeduction As Double, ByVal txt20Tax As Double, ByVal txt10Tax As Double, ByVal txtSOWSTTaxpaid As Double, ByVal txtWFCountries As Double, ByVal txtAIncome As String, ByVal rdoLstStatus As String, ByVal rdoLstComType As String, ByVal rdoIndstatus As String, ByVal FYear As Double) As String
            ' The array must list the values in exactly the parameter order, because the wrapped
            ' serializer pairs slots with parameters by position, not by name.
            Dim results() As Object = Me.Invoke("CalculateTax", New Object() {txtSalary, txtIFHProperty, txtBIncome, txtOthers, txtOtherIncome, txtDUs80, txtChild, txtParent, txtOtherDeduction, txt20Tax, txt10Tax, txtSOWSTTaxpaid, txtWFCountries, txtAIncome, rdoLstStatus, rdoLstComType, rdoIndstatus, FYear})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CalculateTaxAsync(ByVal txtSalary As Double, ByVal txtIFHProperty As Double, ByVal txtBIncome As Double, ByVal txtOthers As Double, ByVal txtOtherIncome As Double, ByVal txtDUs80 As Double, ByVal txtChild As Double, ByVal txtParent As Double, ByVal txtOtherDeduction As Double, ByVal txt20Tax As Double, ByVal txt10Tax As Double, ByVal txtSOWSTTaxpaid As Double, ByVal txtWFCountries As Double, ByVal txtAIncome As String, ByVal rdoLstStatus As String, ByVal rdoLstComType As String, ByVal rdoIndstatus As String, ByVal FYear As Double)
            Me.CalculateTaxAsync(txtSalary, txtIFHProperty, txtBIncome, txtOthers, txtOtherIncome, txtDUs80, txtChild, txtParent, txtOtherDeduction, txt20Tax, txt10Tax, txtSOWSTTaxpaid, txtWFCountries, txtAIncome, rdoLstStatus, rdoLstComType, rdoIndstatus, FYear, Nothing)
        End Sub
        
        Public Overloads Sub CalculateTaxAsync(ByVal txtSalary As Double, ByVal txtIFHProperty As Double, ByVal txtBIncome As Double, ByVal txtOthers As Double, ByVal txtOtherIncome As Double, ByVal txtDUs80 As Double, ByVal txtChild As Double, ByVal txtParent As Double, ByVal txtOtherDeduction As Double, ByVal txt20Tax As Double, ByVal txt10Tax As Double, ByVal txtSOWSTTaxpaid As Double, ByVal txtWFCountries As Double, ByVal txtAIncome As String, ByVal rdoLstStatus As String, ByVal rdoLstComType As String, ByVal rdoIndstatus As String, ByVal FYear As Double, ByVal userState As Object)
            If (Me.CalculateTaxOperationCompleted Is Nothing) Then
                Me.CalculateTaxOperationCompleted = AddressOf Me.OnCalculateTaxOperationCompleted
            End If
            ' The same eighteen values, in the same order, for the background call. Keep this
            ' array in step with the blocking one whenever parameters change.
            Me.InvokeAsync("CalculateTax", New Object() {txtSalary, txtIFHProperty, txtBIncome, txtOthers, txtOtherIncome, txtDUs80, txtChild, txtParent, txtOtherDeduction, txt20Tax, txt10Tax, txtSOWSTTaxpaid, txtWFCountries, txtAIncome, rdoLstStatus, rdoLstComType, rdoIndstatus, FYear}, Me.CalculateTaxOperationCompleted, userState)
        End Sub
        
        Private Sub OnCalculateTaxOperationCompleted(ByVal arg As Object)
            If (Not (Me.CalculateTaxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result reaches handlers through CalculateTaxCompletedEventArgs. As
                ' elsewhere, a call that failed or was cancelled still raises the event.
                RaiseEvent CalculateTaxCompleted(Me, New CalculateTaxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call started with the same userState, after which its handler is
        ''' called with Cancelled set. Shadows only exposes the base method on this type, and the
        ''' method forwards without adding behaviour.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before any parsing, so an unset endpoint never counts as
            ' local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes the Uri constructor throw, and that
            ' exception reaches the constructor or Url setter that called this.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests are required. Example: a high port on another host, or localhost on a
            ' port below 1024, returns False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
