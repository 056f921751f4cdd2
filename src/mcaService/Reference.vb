Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace mcaService
    
    Partial Public Class PrefillServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate for the refund call. getRefundSRNDetailsAsync creates it on first
        ''' use and reuses it for every later call, so it stays Nothing until that method has run
        ''' once.
        ''' </summary>
        Private getRefundSRNDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for getProposedCompanyDetails, built lazily like the refund one.
        ''' Each operation has its own delegate, so the two completion paths raise their own events
        ''' and never share a handler.
        ''' </summary>
        Private getProposedCompanyDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Event getRefundSRNDetailsCompleted As getRefundSRNDetailsCompletedEventHandler
        
        '''<remarks/>
        Public Event getProposedCompanyDetailsCompleted As getProposedCompanyDetailsCompletedEventHandler
        
        '''<remarks/>
        Public Overloads Sub getRefundSRNDetailsAsync(ByVal strSRN As String, ByVal strReasonForRefund As String, ByVal userState As Object)
            ' The delegate is built only when it is still Nothing, so repeated async calls on one
            ' proxy instance reuse a single delegate instead of allocating one per request.
            If (Me.getRefundSRNDetailsOperationCompleted Is Nothing) Then
                Me.getRefundSRNDetailsOperationCompleted = AddressOf Me.OngetRefundSRNDetailsOperationCompleted
            End If
            ' The argument array must follow the SOAP operation's parameter order, SRN first and
            ' reason second, because the protocol maps values to message parts by position. The
            ' call returns at once. The result comes back later through the delegate, which the
            ' base class posts through the synchronization context captured here, so in a Windows
            ' Forms app the event fires on the thread that started the call.
            Me.InvokeAsync("getRefundSRNDetails", New Object() {strSRN, strReasonForRefund}, Me.getRefundSRNDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each finished refund call, whether it succeeded, failed or was cancelled.
        ''' A fault from the service arrives here in the Error property rather than being thrown to
        ''' the code that started the call.
        ''' </summary>
        Private Sub OngetRefundSRNDetailsOperationCompleted(ByVal arg As Object)
            ' This reads the event's hidden backing field, which is Nothing while no handler is
            ' attached. With no subscribers the finished result, including any error, is dropped
            ' without notice, so attach a handler before calling the Async method.
            If (Not (Me.getRefundSRNDetailsCompletedEvent) Is Nothing) Then
                ' The base class hands back an InvokeCompletedEventArgs as the state object,
                ' carrying the raw results array together with the error, cancellation flag and
                ' caller state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. The caller's
                ' userState comes back, so one handler can tell concurrent refund requests apart.
                ' Handlers should check Error and Cancelled before reading any result, because a
                ' faulted or cancelled call has no usable refund record.
                RaiseEvent getRefundSRNDetailsCompleted(Me, New getRefundSRNDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal, wrapped style: the single parameter is sent as a child element named
        ''' strForm1ARefNo inside a wrapper named after the operation, and the reply is read from a
        ''' getProposedCompanyDetailsReturn element. Request and response share one namespace, and
        ''' the empty first argument sends an empty SOAPAction. IsNullable lets a Nothing reference
        ''' number go out as an xsi:nil element instead of being left out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", ResponseNamespace:="http://prefill.eforms.userinterface.mydca.dca21.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProposedCompanyDetails(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal strForm1ARefNo As String) As <System.Xml.Serialization.XmlElementAttribute("getProposedCompanyDetailsReturn", IsNullable:=true)> ProposedCompanyReturnDDto
            ' Blocks the calling thread until the HTTP reply has been parsed. A SOAP fault is
            ' thrown here as an exception rather than returned, and transport failures such as
            ' timeouts are thrown as well. Calling this from the UI thread freezes the form for
            ' the whole round trip, which the Async overloads avoid.
            Dim results() As Object = Me.Invoke("getProposedCompanyDetails", New Object() {strForm1ARefNo})
            ' Element zero of the results array is the operation's return value. When the service
            ' answers with a nil return element this yields Nothing, so check the result before
            ' reading its fields.
            Return CType(results(0),ProposedCompanyReturnDDto)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getProposedCompanyDetailsAsync(ByVal strForm1ARefNo As String)
            ' Passes Nothing as userState, so a completion handler cannot tell apart overlapping
            ' requests started through this overload, and CancelAsync has no distinct token to
            ' single one of them out.
            Me.getProposedCompanyDetailsAsync(strForm1ARefNo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getProposedCompanyDetailsAsync(ByVal strForm1ARefNo As String, ByVal userState As Object)
            ' Same lazy delegate setup as the refund call. The field then persists for the life of
            ' this proxy instance.
            If (Me.getProposedCompanyDetailsOperationCompleted Is Nothing) Then
                Me.getProposedCompanyDetailsOperationCompleted = AddressOf Me.OngetProposedCompanyDetailsOperationCompleted
            End If
            ' The reference number is the only message part. userState travels with the request
            ' and comes back unchanged in the completion event, and the same value is the key
            ' CancelAsync uses to find this pending call.
            Me.InvokeAsync("getProposedCompanyDetails", New Object() {strForm1ARefNo}, Me.getProposedCompanyDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the proposed-company call. It only repackages the base class's
        ''' arguments into the operation-specific event arguments and raises the event.
        ''' </summary>
        Private Sub OngetProposedCompanyDetailsOperationCompleted(ByVal arg As Object)
            ' As with the refund path, a finished call with no attached handler is discarded
            ' silently, and so is any error it carried.
            If (Not (Me.getProposedCompanyDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is true when CancelAsync stopped this call through its userState. In
                ' that case, and when Error is set, no company record should be read from the
                ' results.
                RaiseEvent getProposedCompanyDetailsCompleted(Me, New getProposedCompanyDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Declared Shadows rather than Overrides, so this method is reached only through a
            ' reference typed as PrefillServiceService. It forwards unchanged to the base, which
            ' aborts the pending call with the matching userState and ends it through its
            ' completion event with Cancelled set.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Reports whether a URL names the host localhost on a port of 1024 or above. Only the host
        ''' name and port are examined.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing input returns false before it reaches the Uri constructor, which would throw
            ' ArgumentNullException on Nothing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string throws UriFormatException here. Nothing in this
            ' method catches it, so the exception reaches the caller.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, or localhost on a port below 1024, falls through to false.
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CompanyBlockReturnWithNameAtIncorpDDto))>  _
    Public Class CompanyBlockReturnWithEmailDDto
        Inherits CompanyBlockReturnDDto
        
        ''' <summary>
        ''' Adds contact and classification fields on top of the base company block. The
        ''' XmlSerializer reads and writes the public properties, not these private fields, so the
        ''' element names on the wire come from the property names below. The XmlInclude on this
        ''' class lets a response typed as this class carry the
        ''' CompanyBlockReturnWithNameAtIncorpDDto subtype through xsi:type.
        ''' </summary>
        Private strEmailField As String
        
        Private strPhoneField As String
        
        ''' <summary>
        ''' Government status and public or private status are both free text. No code here checks
        ''' them against a set of allowed values, so callers comparing them must match whatever
        ''' spelling the service sends.
        ''' </summary>
        Private strGovernmentOrNotField As String
        
        Private strPublicOrPrivateField As String
        
        Private strStateField As String
        
        ''' <summary>
        ''' The incorporation date is kept as raw text and is never parsed here. Its format is
        ''' whatever the service sends, so callers converting it to a date must handle that format
        ''' and any parse failure.
        ''' </summary>
        Private strIncorporationDateField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strEmail() As String
            Get
                ' Every property in this class passes its value straight through with no
                ' validation. A missing element and an element marked xsi:nil both leave Nothing,
                ' so the two cases cannot be told apart.
                Return Me.strEmailField
            End Get
            Set
                Me.strEmailField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPhone() As String
            Get
                Return Me.strPhoneField
            End Get
            Set
                ' Phone is plain text with no format check, so separators and prefixes arrive
                ' exactly as the service wrote them.
                Me.strPhoneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strGovernmentOrNot() As String
            Get
                Return Me.strGovernmentOrNotField
            End Get
            Set
                Me.strGovernmentOrNotField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPublicOrPrivate() As String
            Get
                Return Me.strPublicOrPrivateField
            End Get
            Set
                Me.strPublicOrPrivateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strState() As String
            Get
                Return Me.strStateField
            End Get
            Set
                ' The state is stored as text; nothing here maps it to a code or checks it against
                ' a list.
                Me.strStateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strIncorporationDate() As String
            Get
                Return Me.strIncorporationDateField
            End Get
            Set
                Me.strIncorporationDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CompanyBlockReturnWithEmailDDto)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CompanyBlockReturnWithNameAtIncorpDDto))>  _
    Public Class CompanyBlockReturnDDto
        
        ''' <summary>
        ''' Base record for company data. Its XmlInclude attributes name both derived types, so when
        ''' a response element carries xsi:type for either subclass, the serializer builds that
        ''' subclass. Callers can then test the result with TypeOf to reach the extra email and
        ''' phone fields.
        ''' </summary>
        Private strROCCodeField As String
        
        ''' <summary>
        ''' Typed Object rather than Date, so the runtime type of the deserialized value depends on
        ''' how the response marks the element. Callers must test the type before treating it as a
        ''' date instead of casting directly.
        ''' </summary>
        Private dDateCommencementWindingUpField As Object
        
        ''' <summary>
        ''' Same Object typing as the winding-up date, and the same type check is needed before use.
        ''' </summary>
        Private dDateOfNidhiField As Object
        
        ''' <summary>
        ''' The value-type fields carry no IsNullable flag. When the element is absent the value
        ''' stays at its default, so a missing face value reads as 0 and cannot be told apart from a
        ''' real zero.
        ''' </summary>
        Private fFaceValEquityShareField As Double
        
        Private strCompanyAddressDetailsField As String
        
        Private strCompanyNameField As String
        
        Private strNatureOfBusinessField As String
        
        ''' <summary>
        ''' The same default applies here: an absent authorized capital element reads as 0.0. As a
        ''' binary Double, summing amounts can show rounding, for example 0.1 + 0.2 does not equal
        ''' 0.3 exactly.
        ''' </summary>
        Private fAuthorizedCapitalField As Double
        
        ''' <summary>
        ''' Member count defaults to 0 when the element is missing.
        ''' </summary>
        Private iNumberOfMembersField As Integer
        
        ''' <summary>
        ''' The numeric IStatus and the text strStatus are separate elements. Nothing here derives
        ''' one from the other or keeps them in step, so they can disagree.
        ''' </summary>
        Private iStatusField As Integer
        
        Private strCINField As String
        
        Private strSubCategoryField As String
        
        Private strStatusField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strROCCode() As String
            Get
                Return Me.strROCCodeField
            End Get
            Set
                Me.strROCCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property DDateCommencementWindingUp() As Object
            Get
                ' Returns the stored object exactly as deserialized; there is no conversion to
                ' Date.
                Return Me.dDateCommencementWindingUpField
            End Get
            Set
                Me.dDateCommencementWindingUpField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property DDateOfNidhi() As Object
            Get
                Return Me.dDateOfNidhiField
            End Get
            Set
                Me.dDateOfNidhiField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FFaceValEquityShare() As Double
            Get
                ' The property name FFaceValEquityShare differs in case from its field. The
                ' serializer uses the property name as the element name, and XML names are case
                ' sensitive, so renaming or recasing a property breaks matching against the
                ' service's response.
                Return Me.fFaceValEquityShareField
            End Get
            Set
                Me.fFaceValEquityShareField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyAddressDetails() As String
            Get
                Return Me.strCompanyAddressDetailsField
            End Get
            Set
                Me.strCompanyAddressDetailsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyName() As String
            Get
                Return Me.strCompanyNameField
            End Get
            Set
                Me.strCompanyNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strNatureOfBusiness() As String
            Get
                Return Me.strNatureOfBusinessField
            End Get
            Set
                Me.strNatureOfBusinessField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FAuthorizedCapital() As Double
            Get
                Return Me.fAuthorizedCapitalField
            End Get
            Set
                Me.fAuthorizedCapitalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property INumberOfMembers() As Integer
            Get
                Return Me.iNumberOfMembersField
            End Get
            Set
                Me.iNumberOfMembersField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IStatus() As Integer
            Get
                Return Me.iStatusField
            End Get
            Set
                Me.iStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCIN() As String
            Get
                ' The CIN is kept as text with no format check.
                Return Me.strCINField
            End Get
            Set
                Me.strCINField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strSubCategory() As String
            Get
                Return Me.strSubCategoryField
            End Get
            Set
                Me.strSubCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strStatus() As String
            Get
                Return Me.strStatusField
            End Get
            Set
                Me.strStatusField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class RefundSrnReturnDDto
        
        ''' <summary>
        ''' Refund record. Every date here is a String, unlike the Object-typed dates in the company
        ''' block, so values arrive as raw response text and nothing here parses or validates them.
        ''' </summary>
        Private dDateOfDepositField As String
        
        Private dDateOfFilingField As String
        
        Private dDateofStatusField As String
        
        ''' <summary>
        ''' Total fees as Double, reading as 0 when the element is absent. Like the capital field,
        ''' it is subject to binary rounding when amounts are added.
        ''' </summary>
        Private fTotalAmtOfFeesField As Double
        
        ''' <summary>
        ''' Numeric status, 0 when missing. It is independent of the text strStatusOfSRN below.
        ''' </summary>
        Private iStatusField As Integer
        
        Private strModeOfPaymentField As String
        
        Private strServiceDescField As String
        
        Private strStatusOfSRNField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property DDateOfDeposit() As String
            Get
                ' Returns the deposit date as the unparsed string from the response.
                Return Me.dDateOfDepositField
            End Get
            Set
                Me.dDateOfDepositField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property DDateOfFiling() As String
            Get
                Return Me.dDateOfFilingField
            End Get
            Set
                Me.dDateOfFilingField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property DDateofStatus() As String
            Get
                Return Me.dDateofStatusField
            End Get
            Set
                Me.dDateofStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FTotalAmtOfFees() As Double
            Get
                ' A refund with no fee element and a refund whose fees really are zero both return
                ' 0 here.
                Return Me.fTotalAmtOfFeesField
            End Get
            Set
                Me.fTotalAmtOfFeesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IStatus() As Integer
            Get
                Return Me.iStatusField
            End Get
            Set
                Me.iStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strModeOfPayment() As String
            Get
                Return Me.strModeOfPaymentField
            End Get
            Set
                Me.strModeOfPaymentField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strServiceDesc() As String
            Get
                Return Me.strServiceDescField
            End Get
            Set
                Me.strServiceDescField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strStatusOfSRN() As String
            Get
                ' Text status of the SRN. Nothing ties it to IStatus, so callers that need a
                ' single answer must choose one of the two.
                Return Me.strStatusOfSRNField
            End Get
            Set
                Me.strStatusOfSRNField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class Form1ADtlsReturnDDto
        
        ''' <summary>
        ''' Applicant record with name, parentage, nationality and a three-line address. Because the
        ''' serializer maps property names to elements exactly, the lower-case dob and status must
        ''' keep their case to match the service's elements, while the rest keep their str prefix.
        ''' </summary>
        Private dobField As String
        
        ''' <summary>
        ''' Status defaults to 0 when the response omits it.
        ''' </summary>
        Private statusField As Integer
        
        ''' <summary>
        ''' The three address lines are kept separate and never joined here. Any of them may be
        ''' Nothing when the response omits or nils it.
        ''' </summary>
        Private strAddress1Field As String
        
        Private strAddress2Field As String
        
        Private strAddress3Field As String
        
        Private strCityField As String
        
        Private strCountryField As String
        
        Private strFathNameField As String
        
        Private strNameField As String
        
        Private strNationalityField As String
        
        ''' <summary>
        ''' The PIN is text, so leading zeros survive, which a numeric type would drop.
        ''' </summary>
        Private strPINField As String
        
        Private strStateField As String
        
        ''' <summary>
        ''' Country and country code are independent fields; no code checks that they agree.
        ''' </summary>
        Private strCountryCodeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property dob() As String
            Get
                ' Date of birth is returned as unparsed text in the service's own format.
                Return Me.dobField
            End Get
            Set
                Me.dobField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property status() As Integer
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strAddress1() As String
            Get
                Return Me.strAddress1Field
            End Get
            Set
                Me.strAddress1Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strAddress2() As String
            Get
                Return Me.strAddress2Field
            End Get
            Set
                Me.strAddress2Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strAddress3() As String
            Get
                Return Me.strAddress3Field
            End Get
            Set
                Me.strAddress3Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCity() As String
            Get
                Return Me.strCityField
            End Get
            Set
                Me.strCityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCountry() As String
            Get
                Return Me.strCountryField
            End Get
            Set
                Me.strCountryField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strFathName() As String
            Get
                Return Me.strFathNameField
            End Get
            Set
                Me.strFathNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strName() As String
            Get
                Return Me.strNameField
            End Get
            Set
                Me.strNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strNationality() As String
            Get
                Return Me.strNationalityField
            End Get
            Set
                Me.strNationalityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPIN() As String
            Get
                Return Me.strPINField
            End Get
            Set
                Me.strPINField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strState() As String
            Get
                Return Me.strStateField
            End Get
            Set
                Me.strStateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCountryCode() As String
            Get
                Return Me.strCountryCodeField
            End Get
            Set
                Me.strCountryCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class ResolutionReturnDDto
        
        ''' <summary>
        ''' Resolution record with two Object-typed dates and a numeric status. As in the company
        ''' block, test the date values' runtime type before converting them.
        ''' </summary>
        Private dDateFilingForm23Field As Object
        
        Private dDatePassingResolutionField As Object
        
        ''' <summary>
        ''' Status defaults to 0 when absent.
        ''' </summary>
        Private iStatusField As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property DDateFilingForm23() As Object
            Get
                ' Returns whatever object the serializer produced for the filing date,
                ' unconverted.
                Return Me.dDateFilingForm23Field
            End Get
            Set
                Me.dDateFilingForm23Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property DDatePassingResolution() As Object
            Get
                Return Me.dDatePassingResolutionField
            End Get
            Set
                Me.dDatePassingResolutionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IStatus() As Integer
            Get
                Return Me.iStatusField
            End Get
            Set
                Me.iStatusField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class CompanyBlockReturnAddressDtls
        
        ''' <summary>
        ''' Address record holding two parallel groups of fields, prefixed Prem and Pres. Each group
        ''' has three address lines, city, state and country codes, a pincode and an email, followed
        ''' by personal details of the applicant.
        ''' </summary>
        Private statusField As Integer
        
        Private strCmpyNameField As String
        
        Private strPremAddressLine1Field As String
        
        Private strPremAddressLine2Field As String
        
        Private strPremAddressLine3Field As String
        
        ''' <summary>
        ''' City, state and country are held as code strings. Nothing here resolves them to names,
        ''' so display code must do its own lookup.
        ''' </summary>
        Private strPremCityCodeField As String
        
        Private strPremCountryCodeField As String
        
        ''' <summary>
        ''' The pincode is text, so leading zeros are kept as sent.
        ''' </summary>
        Private strPremPincodeField As String
        
        Private strPremStateCodeField As String
        
        Private strPresAddressLine1Field As String
        
        Private strPresAddressLine2Field As String
        
        Private strPresAddressLine3Field As String
        
        Private strPresCityCodeField As String
        
        Private strPresCountryCodeField As String
        
        Private strPresPincodeField As String
        
        Private strPresStateCodeField As String
        
        ''' <summary>
        ''' strPrstPrmtAddSame is stored as text. No code here compares or syncs the Prem and Pres
        ''' groups against it, so any copying between the two groups is up to the caller.
        ''' </summary>
        Private strPrstPrmtAddSameField As String
        
        Private strFaxField As String
        
        Private strPremEmailIdField As String
        
        Private strPresEmailIdField As String
        
        Private strFatherorHusbFullNameField As String
        
        Private strNationalityField As String
        
        ''' <summary>
        ''' Kept as the raw text from the response with no format check.
        ''' </summary>
        Private strVoterIdCardNumberField As String
        
        ''' <summary>
        ''' Date of birth is text, like dob in the applicant record, with its format set by the
        ''' service.
        ''' </summary>
        Private strDateofBirthField As String
        
        '''<remarks/>
        Public Property status() As Integer
            Get
                ' Status defaults to 0 when the element is missing.
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCmpyName() As String
            Get
                Return Me.strCmpyNameField
            End Get
            Set
                Me.strCmpyNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPremAddressLine1() As String
            Get
                Return Me.strPremAddressLine1Field
            End Get
            Set
                Me.strPremAddressLine1Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPremAddressLine2() As String
            Get
                Return Me.strPremAddressLine2Field
            End Get
            Set
                Me.strPremAddressLine2Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPremAddressLine3() As String
            Get
                Return Me.strPremAddressLine3Field
            End Get
            Set
                Me.strPremAddressLine3Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPremCityCode() As String
            Get
                Return Me.strPremCityCodeField
            End Get
            Set
                Me.strPremCityCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPremCountryCode() As String
            Get
                Return Me.strPremCountryCodeField
            End Get
            Set
                Me.strPremCountryCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPremPincode() As String
            Get
                Return Me.strPremPincodeField
            End Get
            Set
                Me.strPremPincodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPremStateCode() As String
            Get
                Return Me.strPremStateCodeField
            End Get
            Set
                Me.strPremStateCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPresAddressLine1() As String
            Get
                Return Me.strPresAddressLine1Field
            End Get
            Set
                Me.strPresAddressLine1Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPresAddressLine2() As String
            Get
                Return Me.strPresAddressLine2Field
            End Get
            Set
                Me.strPresAddressLine2Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPresAddressLine3() As String
            Get
                Return Me.strPresAddressLine3Field
            End Get
            Set
                Me.strPresAddressLine3Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPresCityCode() As String
            Get
                Return Me.strPresCityCodeField
            End Get
            Set
                Me.strPresCityCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPresCountryCode() As String
            Get
                Return Me.strPresCountryCodeField
            End Get
            Set
                Me.strPresCountryCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPresPincode() As String
            Get
                Return Me.strPresPincodeField
            End Get
            Set
                Me.strPresPincodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPresStateCode() As String
            Get
                Return Me.strPresStateCodeField
            End Get
            Set
                Me.strPresStateCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPrstPrmtAddSame() As String
            Get
                Return Me.strPrstPrmtAddSameField
            End Get
            Set
                Me.strPrstPrmtAddSameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strFax() As String
            Get
                Return Me.strFaxField
            End Get
            Set
                Me.strFaxField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPremEmailId() As String
            Get
                Return Me.strPremEmailIdField
            End Get
            Set
                Me.strPremEmailIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPresEmailId() As String
            Get
                Return Me.strPresEmailIdField
            End Get
            Set
                Me.strPresEmailIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strFatherorHusbFullName() As String
            Get
                Return Me.strFatherorHusbFullNameField
            End Get
            Set
                Me.strFatherorHusbFullNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strNationality() As String
            Get
                Return Me.strNationalityField
            End Get
            Set
                Me.strNationalityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strVoterIdCardNumber() As String
            Get
                Return Me.strVoterIdCardNumberField
            End Get
            Set
                Me.strVoterIdCardNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strDateofBirth() As String
            Get
                ' Returns the stored birth date text unchanged. As with every property in this
                ' record, the value is Nothing when the element was absent or nil.
                Return Me.strDateofBirthField
            End Get
            Set
                Me.strDateofBirthField = value
            End Set
        End Property
    End Class
    
End Namespace
