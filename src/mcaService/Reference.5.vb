' Declares the classes XmlSerializer maps to the XML types of a web service's replies, all in one
' XML namespace. Most have no members and no base class. When read, each of these gives an object
' with no data and its child elements are skipped; when written, it gives an empty element.
' CompanyBlockReturnWithNameAtIncorpDDto declares nothing itself and takes its members from the
' class it inherits. Form32DINDtlsReturnDDto holds a nullable date and eleven strings, each a
' private field that a property reads and writes without checks.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace mcaService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class AuthorisedPersonsReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class CAOBlockReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class ChargeReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class ChrgHolderReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class ClssSrnReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class CompanyBlockReturnForForm1DDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class CompanyBlockReturnWithNameAtIncorpDDto
        Inherits CompanyBlockReturnWithEmailDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class CompanyNameChangeBlockReturnatIncorpDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class CompanyReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class DINDtlsNewReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class DirectorListReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class DirectorReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class Form23CSrnReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class Form32DINDtlsReturnDDto
        
        ''' <summary>
        ''' Nullable so that a nil or absent dob element stays apart from a real date; a plain Date
        ''' would fall back to 1 January of year 1 instead.
        ''' </summary>
        Private dobField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The runtime serialization that the Serializable attribute allows copies these private
        ''' fields by name, while XmlSerializer ignores them and takes element names from the public
        ''' properties, so renaming a field changes only the former.
        ''' </summary>
        Private strAddressField As String
        
        ''' <summary>
        ''' Each address part has its own field, and nothing in this class joins strAddress with the
        ''' two extra lines or keeps them consistent.
        ''' </summary>
        Private strAddressNewLine1Field As String
        
        ''' <summary>
        ''' A field whose element is absent from the XML keeps Nothing, because the serializer calls
        ''' no setter for it and the class sets no defaults.
        ''' </summary>
        Private strAddressNewLine2Field As String
        
        ''' <summary>
        ''' City, state and country are separate strings; no list of allowed values is checked and
        ''' none is derived from another.
        ''' </summary>
        Private strCityField As String
        
        Private strCountryField As String
        
        ''' <summary>
        ''' Any text is accepted here; the format of the address is not checked anywhere in this
        ''' class.
        ''' </summary>
        Private strEmailIdField As String
        
        Private strInTaxPANField As String
        
        ''' <summary>
        ''' The serializer builds this object with the implicit public parameterless constructor
        ''' before it sets properties; declaring only a constructor with parameters would stop
        ''' XmlSerializer from creating the type.
        ''' </summary>
        Private strNameField As String
        
        Private strPassportNoField As String
        
        ''' <summary>
        ''' Held as text, so a value such as 007 keeps its leading zeros, which a numeric field
        ''' would drop.
        ''' </summary>
        Private strPinField As String
        
        Private strStateField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property dob() As System.Nullable(Of Date)
            Get
                ' Callers must test HasValue before reading Value, because Value throws
                ' InvalidOperationException when the value is Nothing, while GetValueOrDefault
                ' gives 1 January of year 1.
                Return Me.dobField
            End Get
            Set
                ' With IsNullable true, Nothing is written as a dob element marked xsi:nil instead
                ' of being left out. A value of 17 May 1980 at midnight with unspecified kind is
                ' written as 1980-05-17T00:00:00, with no time-zone offset.
                Me.dobField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strAddress() As String
            Get
                ' Returns the stored text unchanged; no getter in this class trims, defaults or
                ' decodes its value.
                Return Me.strAddressField
            End Get
            Set
                ' Nothing and empty text are kept apart: Nothing is written as a nil element and
                ' empty text as an element with no content, and each reads back the way it was
                ' written.
                Me.strAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strAddressNewLine1() As String
            Get
                ' The class's DebuggerStepThrough attribute makes Step Into in the debugger pass
                ' over these accessors.
                Return Me.strAddressNewLine1Field
            End Get
            Set
                Me.strAddressNewLine1Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strAddressNewLine2() As String
            Get
                ' Both accessors must stay public. XmlSerializer includes only public read-write
                ' properties of this kind, so removing the setter would drop strAddressNewLine2
                ' from what is read and written.
                Return Me.strAddressNewLine2Field
            End Get
            Set
                Me.strAddressNewLine2Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCity() As String
            Get
                Return Me.strCityField
            End Get
            Set
                ' Stores the reference as given, without validation; every setter in this class
                ' does the same.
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
        Public Property strEmailId() As String
            Get
                Return Me.strEmailIdField
            End Get
            Set
                Me.strEmailIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strInTaxPAN() As String
            Get
                Return Me.strInTaxPANField
            End Get
            Set
                ' No shape check is made here. IsPANValid in the global functions module expects
                ' five capitals, four digits and a capital, as in AAAPL1234C, but it is not called
                ' here, so a lowercase aaapl1234c is stored as it is.
                Me.strInTaxPANField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strName() As String
            Get
                Return Me.strNameField
            End Get
            Set
                ' Assign plain text, because XmlSerializer escapes markup characters itself. Text
                ' already passed through AssignXmlSpChar would be escaped twice: A&B stored as
                ' A&amp;B is written as A&amp;amp;B.
                Me.strNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPassportNo() As String
            Get
                ' The element name is the property name, strPassportNo, so renaming the property
                ' renames the element unless XmlElement is given an ElementName.
                Return Me.strPassportNoField
            End Get
            Set
                Me.strPassportNoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPin() As String
            Get
                Return Me.strPinField
            End Get
            Set
                Me.strPinField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strState() As String
            Get
                ' The serializer reads each property through its getter when it writes, so any
                ' change made in a getter here would change the XML that is produced.
                Return Me.strStateField
            End Get
            Set
                Me.strStateField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class NameApprovalReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class ProposedCompanyReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class ProposedCompanySplitReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class PrpsdCmpnyReturnGovPubDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class ReceiverManagerBlockReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class ReceiverManagerReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class SRNdeatilsforForm1ReturnDDto
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class StampDutyReturnDDto
    End Class
    
End Namespace
