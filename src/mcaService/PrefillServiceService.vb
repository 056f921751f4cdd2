Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace mcaService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PrefillServiceSoapBinding", [Namespace]:="http://prefill.eforms.userinterface.mydca.dca21.com")>  _
    Partial Public Class PrefillServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One SendOrPostCallback field per service operation, each named after its operation, so
        ''' every field pairs by name with a Completed event declared below.
        ''' </summary>
        Private getSecretaryNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCompanyDetailsNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProposedCompanySplitDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCmpnyDtlsFor1ASharedCapitalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getNameApprovalDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getManagerNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCompanyCinforForm1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCompanyDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get23CSRNDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getStampDutyDtlsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSRNforForm1DetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCompanyDetailsGovPublicOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSRNDetailsfor67OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDIN3DetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getForm68CmpnyDetailsForSrnOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProposedCINAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAuthPersonBlockDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getStmpWithDocDtlsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCompanyCinfor1AOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getForeignCompanyDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCompanyDetailsWithNameatIncorpOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAmalgamatedCompanyDateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProposedCompanyNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getPymntDetailsForSrnOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProposedCompanyGovDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getForeignCompanyDetailsNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProposedCompanyNameWthROCCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCmpnyFinancialParametersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChargeHolderWithEmailDtlsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRecvrMangrDtlsForPANOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChargeHolderDtlsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChrgHolderAddressWitCondOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAuthPersonForeignDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDirectorDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCompanyNameListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getReceiverManagerDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChangedNameWithNameatIncorpOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCompanyDirectorDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDirectorNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getReceiverManagerBlockDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSignatoryNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChangedNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getForm32DINDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChargeDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCLSSSRNDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRecvrMangrBlockDtlsForPANOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChargeHolderBlockDtlsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDINDetailsNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCAODetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCompanySplitDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getChrgHolderDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAuthPersonIndianDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getForm1AddressDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAuthPersonForeignDetailsForCompanyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getResolutionDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getForm1ADetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor itself turned on default credentials for a local
        ''' endpoint; any assignment through the shadowed UseDefaultCredentials property, or a
        ''' non-local starting endpoint, makes it True. The Url setter reads it to decide whether it
        ''' may switch those credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            ' The base constructor runs first so that base URL and credential state exist before
            ' the shadowed Url setter below reads MyBase.Url.
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter; the endpoint comes from
            ' application settings, so changing that setting redirects the client without touching
            ' this code.
            Me.Url = My.MySettings.Default.QUATANO_mcaService_PrefillServiceService
            ' The local-endpoint test runs on the URL just assigned, so the credential choice
            ' follows whatever endpoint the settings supply.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed property, which sets the flag to True as a side
                ' effect, so the next step must come after it to put the flag back to False.
                Me.UseDefaultCredentials = true
                ' Marks the credentials as an automatic default rather than a caller's choice, so
                ' a later move to a non-local Url can undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With a non-local starting endpoint the base credential setting is left untouched
                ' and the flag is set, so the Url setter never changes credentials on its own for
                ' this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared with Shadows, not Overrides, so the extra credential logic runs only when the
        ''' property is reached through this class's type; a reference typed as the base class sets
        ''' the base URL directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Reads the base value, so a URL set through a base-typed reference is returned
                ' here too.
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current endpoint is local, its default
                ' credentials were set automatically, and the new endpoint is not local. Example:
                ' built with a local settings URL, UseDefaultCredentials is True and the flag
                ' False; assigning a remote URL turns credentials off before storing it, while
                ' assigning another local URL, or any URL after a caller set
                ' UseDefaultCredentials, leaves them as they are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, bypassing the shadowed setter, so the
                    ' flag stays False and this reset is not counted as a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The URL is stored only after the test, because the test must compare against the
                ' old base URL.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even False or the value already held, counts as explicit and
                ' stops the Url setter from changing credentials afterwards.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Completion events match the callback fields above by operation name; each has its own
        ''' handler delegate type named after its operation.
        ''' </summary>
        Public Event getSecretaryNameCompleted As getSecretaryNameCompletedEventHandler
        
        Public Event getCompanyDetailsNewCompleted As getCompanyDetailsNewCompletedEventHandler
        
        Public Event getProposedCompanySplitDetailsCompleted As getProposedCompanySplitDetailsCompletedEventHandler
        
        Public Event getCmpnyDtlsFor1ASharedCapitalCompleted As getCmpnyDtlsFor1ASharedCapitalCompletedEventHandler
        
        Public Event getNameApprovalDetailsCompleted As getNameApprovalDetailsCompletedEventHandler
        
        Public Event getManagerNameCompleted As getManagerNameCompletedEventHandler
        
        Public Event getCompanyCinforForm1Completed As getCompanyCinforForm1CompletedEventHandler
        
        Public Event getCompanyDetailsCompleted As getCompanyDetailsCompletedEventHandler
        
        Public Event get23CSRNDetailsCompleted As get23CSRNDetailsCompletedEventHandler
        
        Public Event getStampDutyDtlsCompleted As getStampDutyDtlsCompletedEventHandler
        
        Public Event getSRNforForm1DetailsCompleted As getSRNforForm1DetailsCompletedEventHandler
        
        Public Event getCompanyDetailsGovPublicCompleted As getCompanyDetailsGovPublicCompletedEventHandler
        
        Public Event getSRNDetailsfor67Completed As getSRNDetailsfor67CompletedEventHandler
        
        Public Event getDIN3DetailsCompleted As getDIN3DetailsCompletedEventHandler
        
        Public Event getForm68CmpnyDetailsForSrnCompleted As getForm68CmpnyDetailsForSrnCompletedEventHandler
        
        Public Event getProposedCINAddressCompleted As getProposedCINAddressCompletedEventHandler
        
        Public Event getAuthPersonBlockDetailsCompleted As getAuthPersonBlockDetailsCompletedEventHandler
        
        Public Event getStmpWithDocDtlsCompleted As getStmpWithDocDtlsCompletedEventHandler
        
        Public Event getCompanyCinfor1ACompleted As getCompanyCinfor1ACompletedEventHandler
        
        Public Event getForeignCompanyDetailsCompleted As getForeignCompanyDetailsCompletedEventHandler
        
        Public Event getCompanyDetailsWithNameatIncorpCompleted As getCompanyDetailsWithNameatIncorpCompletedEventHandler
        
        Public Event getAmalgamatedCompanyDateCompleted As getAmalgamatedCompanyDateCompletedEventHandler
        
        Public Event getProposedCompanyNameCompleted As getProposedCompanyNameCompletedEventHandler
        
        Public Event getPymntDetailsForSrnCompleted As getPymntDetailsForSrnCompletedEventHandler
        
        Public Event getProposedCompanyGovDetailsCompleted As getProposedCompanyGovDetailsCompletedEventHandler
        
        Public Event getForeignCompanyDetailsNewCompleted As getForeignCompanyDetailsNewCompletedEventHandler
        
        Public Event getProposedCompanyNameWthROCCodeCompleted As getProposedCompanyNameWthROCCodeCompletedEventHandler
        
        Public Event getCmpnyFinancialParametersCompleted As getCmpnyFinancialParametersCompletedEventHandler
        
        Public Event getChargeHolderWithEmailDtlsCompleted As getChargeHolderWithEmailDtlsCompletedEventHandler
        
    End Class
    
End Namespace
