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
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProposedCompanyDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the service call's return values; Result reads only the first element.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Exception, cancellation flag and user state go to the base class, which Result consults
        ''' before touching the results array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ProposedCompanyReturnDDto
            Get
                ' Throws if the call failed or was cancelled, so the cast below runs only after a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                ' An element of another type makes CType throw InvalidCastException.
                Return CType(Me.results(0),ProposedCompanyReturnDDto)
            End Get
        End Property
    End Class
    
End Namespace
