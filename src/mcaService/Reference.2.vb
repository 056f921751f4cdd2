Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace mcaService
    
    ''' <summary>
    ''' FinancialParameterReturnDDto wraps up to three FinancialParamerDDto records and an integer
    ''' status into one response object. XmlSerializer maps each public read/write property to a
    ''' child element whose name is the property name, letter for letter. If a property is renamed,
    ''' the serializer ignores the incoming element it no longer matches, and the property keeps its
    ''' default value without any error. SerializableAttribute lets runtime formatters copy the
    ''' private backing fields. DebuggerStepThroughAttribute makes the debugger step over the
    ''' accessor bodies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class FinancialParameterReturnDDto
        
        ''' <summary>
        ''' The records sit in three numbered fields rather than an array. At most three can be
        ''' carried, and any one slot may stay Nothing while the others are filled, so callers must
        ''' check each slot separately.
        ''' </summary>
        Private objFinancialParamerDDto1Field As FinancialParamerDDto
        
        Private objFinancialParamerDDto2Field As FinancialParamerDDto
        
        Private objFinancialParamerDDto3Field As FinancialParamerDDto
        
        Private iStatusField As Integer
        
        ''' <summary>
        ''' IsNullable:=true means a Nothing value is written as an element marked xsi:nil instead
        ''' of being left out. On reading, either a nil element or a missing element leaves the
        ''' property Nothing. Test the value before touching FDomesticTurnOver or any other member
        ''' through it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property objFinancialParamerDDto1() As FinancialParamerDDto
            Get
                ' Every getter in these classes returns its backing field as it stands. Nothing is
                ' computed, copied or checked on read, so two reads return the same object
                ' reference.
                Return Me.objFinancialParamerDDto1Field
            End Get
            Set
                ' Every setter stores the value as given, with no trimming, range check or change
                ' notification. The serializer fills the object through these same setters when it
                ' reads a response.
                Me.objFinancialParamerDDto1Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property objFinancialParamerDDto2() As FinancialParamerDDto
            Get
                Return Me.objFinancialParamerDDto2Field
            End Get
            Set
                Me.objFinancialParamerDDto2Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property objFinancialParamerDDto3() As FinancialParamerDDto
            Get
                Return Me.objFinancialParamerDDto3Field
            End Get
            Set
                Me.objFinancialParamerDDto3Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' IStatus has no XmlElement attribute because Integer is a value type that is always
        ''' written out. If the response has no IStatus element, the field keeps 0, so a missing
        ''' status and an explicit 0 look the same to callers. The meaning of each value is not
        ''' defined in these classes.
        ''' </summary>
        Public Property IStatus() As Integer
            Get
                Return Me.iStatusField
            End Get
            Set
                Me.iStatusField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' FinancialParamerDDto is bound to a different XML namespace from the wrapper that holds it.
    ''' Its own child elements are therefore read and written under that second namespace. Changing
    ''' the namespace on either class would make the serializer skip the incoming figures, and the
    ''' properties would keep their defaults. It carries sixteen Double figures and eight string
    ''' values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.common.messageinterface.business.mydca.dca21.com")>  _
    Public Class FinancialParamerDDto
        
        ''' <summary>
        ''' The Double figures have no nullable marking. The serializer always writes every one of
        ''' them, and any figure missing from a response reads back as 0.0. A figure that was not
        ''' reported therefore cannot be told apart from a real zero.
        ''' </summary>
        Private fDomesticTurnOverField As Double
        
        Private fDomManufacturedField As Double
        
        Private fDomSupplyField As Double
        
        Private fDomTradedField As Double
        
        Private fExportManufacturedField As Double
        
        Private fExportSupplyField As Double
        
        Private fExportTradedField As Double
        
        Private fExportTurnOverField As Double
        
        Private fIncomeTaxField As Double
        
        Private fMangRenumField As Double
        
        ''' <summary>
        ''' Sums of these Double values are binary approximations; for example, 0.1 + 0.2 gives
        ''' 0.30000000000000004. Round before comparing totals or showing them, so that a check such
        ''' as income minus expenditure equals profit does not fail by a tiny fraction.
        ''' </summary>
        Private fNetProfitLossField As Double
        
        Private fPaidUpCaptField As Double
        
        Private fProfitLossAccField As Double
        
        Private fReserveSurplusField As Double
        
        Private fTotalIncomeField As Double
        
        Private fTotExpenditureField As Double
        
        ''' <summary>
        ''' strSrn and strPymntStatus are plain text passed through exactly as received. No format
        ''' check is made here, so any comparison against a reference or status literal happens at
        ''' the point of use.
        ''' </summary>
        Private strSrnField As String
        
        Private strPymntStatusField As String
        
        ''' <summary>
        ''' The AGM date, filing date, validity date and year bounds are all held as String, so
        ''' nothing is parsed or validated on arrival. Each caller has to parse them using whatever
        ''' format the service sends. Comparing two of them as strings orders them by characters,
        ''' not by time, unless that format happens to sort chronologically.
        ''' </summary>
        Private aGMDtField As String
        
        Private balSheetField As String
        
        Private filingDtField As String
        
        Private pymntValidityField As String
        
        Private yearEndField As String
        
        Private yearStartField As String
        
        ''' <summary>
        ''' Only the property name decides the element name. Here the element is FDomesticTurnOver,
        ''' with a capital F, while the backing field's lower-case name never appears in the XML.
        ''' </summary>
        Public Property FDomesticTurnOver() As Double
            Get
                Return Me.fDomesticTurnOverField
            End Get
            Set
                Me.fDomesticTurnOverField = value
            End Set
        End Property
        
        Public Property FDomManufactured() As Double
            Get
                Return Me.fDomManufacturedField
            End Get
            Set
                Me.fDomManufacturedField = value
            End Set
        End Property
        
        Public Property FDomSupply() As Double
            Get
                Return Me.fDomSupplyField
            End Get
            Set
                Me.fDomSupplyField = value
            End Set
        End Property
        
        Public Property FDomTraded() As Double
            Get
                Return Me.fDomTradedField
            End Get
            Set
                Me.fDomTradedField = value
            End Set
        End Property
        
        Public Property FExportManufactured() As Double
            Get
                Return Me.fExportManufacturedField
            End Get
            Set
                Me.fExportManufacturedField = value
            End Set
        End Property
        
        Public Property FExportSupply() As Double
            Get
                Return Me.fExportSupplyField
            End Get
            Set
                Me.fExportSupplyField = value
            End Set
        End Property
        
        Public Property FExportTraded() As Double
            Get
                Return Me.fExportTradedField
            End Get
            Set
                Me.fExportTradedField = value
            End Set
        End Property
        
        Public Property FExportTurnOver() As Double
            Get
                Return Me.fExportTurnOverField
            End Get
            Set
                Me.fExportTurnOverField = value
            End Set
        End Property
        
        Public Property FIncomeTax() As Double
            Get
                Return Me.fIncomeTaxField
            End Get
            Set
                Me.fIncomeTaxField = value
            End Set
        End Property
        
        Public Property FMangRenum() As Double
            Get
                Return Me.fMangRenumField
            End Get
            Set
                Me.fMangRenumField = value
            End Set
        End Property
        
        Public Property FNetProfitLoss() As Double
            Get
                Return Me.fNetProfitLossField
            End Get
            Set
                Me.fNetProfitLossField = value
            End Set
        End Property
        
        Public Property FPaidUpCapt() As Double
            Get
                Return Me.fPaidUpCaptField
            End Get
            Set
                Me.fPaidUpCaptField = value
            End Set
        End Property
        
        Public Property FProfitLossAcc() As Double
            Get
                Return Me.fProfitLossAccField
            End Get
            Set
                Me.fProfitLossAccField = value
            End Set
        End Property
        
        Public Property FReserveSurplus() As Double
            Get
                Return Me.fReserveSurplusField
            End Get
            Set
                Me.fReserveSurplusField = value
            End Set
        End Property
        
        Public Property FTotalIncome() As Double
            Get
                Return Me.fTotalIncomeField
            End Get
            Set
                Me.fTotalIncomeField = value
            End Set
        End Property
        
        Public Property FTotExpenditure() As Double
            Get
                Return Me.fTotExpenditureField
            End Get
            Set
                Me.fTotExpenditureField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XML names are case-sensitive, so the mixed casing here (strSrn, AGMDt, balSheet,
        ''' yearStart) must be kept exactly. If AGMDt became AgmDt, the incoming AGMDt element would
        ''' no longer bind and the property would stay Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strSrn() As String
            Get
                Return Me.strSrnField
            End Get
            Set
                Me.strSrnField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPymntStatus() As String
            Get
                Return Me.strPymntStatusField
            End Get
            Set
                Me.strPymntStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property AGMDt() As String
            Get
                Return Me.aGMDtField
            End Get
            Set
                Me.aGMDtField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property balSheet() As String
            Get
                Return Me.balSheetField
            End Get
            Set
                Me.balSheetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property filingDt() As String
            Get
                Return Me.filingDtField
            End Get
            Set
                Me.filingDtField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property pymntValidity() As String
            Get
                Return Me.pymntValidityField
            End Get
            Set
                Me.pymntValidityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property yearEnd() As String
            Get
                Return Me.yearEndField
            End Get
            Set
                Me.yearEndField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property yearStart() As String
            Get
                Return Me.yearStartField
            End Get
            Set
                Me.yearStartField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ProposedCompanyWithRocCodeReturnDDto is a flat record of five strings and one integer
    ''' status, with no nested objects. The company address arrives as a single string,
    ''' strCompanyAddressDetails, rather than as separate lines, so any splitting into parts is left
    ''' to the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class ProposedCompanyWithRocCodeReturnDDto
        
        Private strCompanyAddressDetailsField As String
        
        Private strCompanyNameField As String
        
        Private strSec25LicenseNoField As String
        
        Private iStatusField As Integer
        
        ''' <summary>
        ''' strPublicLtdFlag is a String, not a Boolean. Whatever text the service sends is kept
        ''' unchanged, and a nil element leaves it Nothing. Any test of the flag must compare the
        ''' text itself and must also handle Nothing.
        ''' </summary>
        Private strPublicLtdFlagField As String
        
        Private strROCCodeField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyAddressDetails() As String
            Get
                Return Me.strCompanyAddressDetailsField
            End Get
            Set
                Me.strCompanyAddressDetailsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyName() As String
            Get
                Return Me.strCompanyNameField
            End Get
            Set
                Me.strCompanyNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strSec25LicenseNo() As String
            Get
                Return Me.strSec25LicenseNoField
            End Get
            Set
                Me.strSec25LicenseNoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IStatus is declared among the string properties, and XmlSerializer writes elements in
        ''' property declaration order. Moving this property changes where its element appears in
        ''' outgoing XML.
        ''' </summary>
        Public Property IStatus() As Integer
            Get
                Return Me.iStatusField
            End Get
            Set
                Me.iStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPublicLtdFlag() As String
            Get
                Return Me.strPublicLtdFlagField
            End Get
            Set
                Me.strPublicLtdFlagField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strROCCode() As String
            Get
                Return Me.strROCCodeField
            End Get
            Set
                Me.strROCCodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' PymntDetailForSrnReturnDDto holds the details of a single payment. It carries eight strings
    ''' covering the instrument, mode, reference, status, type and two dates, an integer status, and
    ''' two Double amounts. Every string may be Nothing when the response marks it nil or leaves it
    ''' out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class PymntDetailForSrnReturnDDto
        
        ''' <summary>
        ''' strCodeMICR, strPaymentRefNum and the other reference strings are kept as text. Leading
        ''' zeros and any separators survive exactly as sent, which would not happen if they were
        ''' converted to numbers.
        ''' </summary>
        Private strCodeMICRField As String
        
        Private strPaymentInstrumentField As String
        
        Private strPaymentModeField As String
        
        Private strPaymentRefNumField As String
        
        Private strPaymentStatusField As String
        
        Private strPaymentTypeField As String
        
        ''' <summary>
        ''' paymentDate and validityDate are plain strings with no parsing applied. Working out
        ''' whether a payment is still valid means parsing both values in the service's format
        ''' first; comparing them as strings would order them by characters.
        ''' </summary>
        Private paymentDateField As String
        
        Private validityDateField As String
        
        Private iStatusField As Integer
        
        ''' <summary>
        ''' amountPaid and miscFee are separate Double values, and no total is stored in this class.
        ''' A caller that adds them gets a floating-point result; for example, 0.1 plus 0.2 yields
        ''' 0.30000000000000004. Round the sum to the currency's precision before display or
        ''' comparison.
        ''' </summary>
        Private amountPaidField As Double
        
        Private miscFeeField As Double
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCodeMICR() As String
            Get
                Return Me.strCodeMICRField
            End Get
            Set
                Me.strCodeMICRField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPaymentInstrument() As String
            Get
                Return Me.strPaymentInstrumentField
            End Get
            Set
                Me.strPaymentInstrumentField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPaymentMode() As String
            Get
                Return Me.strPaymentModeField
            End Get
            Set
                Me.strPaymentModeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPaymentRefNum() As String
            Get
                Return Me.strPaymentRefNumField
            End Get
            Set
                Me.strPaymentRefNumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPaymentStatus() As String
            Get
                Return Me.strPaymentStatusField
            End Get
            Set
                Me.strPaymentStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPaymentType() As String
            Get
                Return Me.strPaymentTypeField
            End Get
            Set
                Me.strPaymentTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property paymentDate() As String
            Get
                Return Me.paymentDateField
            End Get
            Set
                Me.paymentDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property validityDate() As String
            Get
                Return Me.validityDateField
            End Get
            Set
                Me.validityDateField = value
            End Set
        End Property
        
        Public Property IStatus() As Integer
            Get
                Return Me.iStatusField
            End Get
            Set
                Me.iStatusField = value
            End Set
        End Property
        
        Public Property amountPaid() As Double
            Get
                Return Me.amountPaidField
            End Get
            Set
                Me.amountPaidField = value
            End Set
        End Property
        
        Public Property miscFee() As Double
            Get
                Return Me.miscFeeField
            End Get
            Set
                Me.miscFeeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AmalgamatedCompanyBlockReturnDDto pairs a company name and an amalgamation date string with
    ''' an integer named status. The property is lower-case status, not the IStatus used by most of
    ''' the other records here, so code cannot read the status of every record through one shared
    ''' property name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class AmalgamatedCompanyBlockReturnDDto
        
        Private strCompanyNameField As String
        
        ''' <summary>
        ''' statusField serializes to an element named status. If the response sends no such
        ''' element, the value defaults to 0, just as IStatus does elsewhere.
        ''' </summary>
        Private statusField As Integer
        
        Private strAmalDateField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyName() As String
            Get
                Return Me.strCompanyNameField
            End Get
            Set
                Me.strCompanyNameField = value
            End Set
        End Property
        
        Public Property status() As Integer
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strAmalDate() As String
            Get
                Return Me.strAmalDateField
            End Get
            Set
                Me.strAmalDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' CompanyBlockReturnName1AtDDto carries only a name string and an integer status. A nil or
    ''' absent name element leaves strName as Nothing while status still reads 0, so a record can
    ''' have a status but no name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class CompanyBlockReturnName1AtDDto
        
        Private strNameField As String
        
        Private statusField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strName() As String
            Get
                Return Me.strNameField
            End Get
            Set
                Me.strNameField = value
            End Set
        End Property
        
        Public Property status() As Integer
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' StmpWithDocReturnDDto follows the same fixed three-slot pattern as
    ''' FinancialParameterReturnDDto, this time holding StampAndDocDDto records. Each slot may be
    ''' Nothing on its own, so a loop over objStampAndDocDDto1 to objStampAndDocDDto3 must skip
    ''' empty ones rather than stop at the first empty slot.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class StmpWithDocReturnDDto
        
        Private objStampAndDocDDto1Field As StampAndDocDDto
        
        Private objStampAndDocDDto2Field As StampAndDocDDto
        
        Private objStampAndDocDDto3Field As StampAndDocDDto
        
        Private iStatusField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property objStampAndDocDDto1() As StampAndDocDDto
            Get
                Return Me.objStampAndDocDDto1Field
            End Get
            Set
                Me.objStampAndDocDDto1Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property objStampAndDocDDto2() As StampAndDocDDto
            Get
                Return Me.objStampAndDocDDto2Field
            End Get
            Set
                Me.objStampAndDocDDto2Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property objStampAndDocDDto3() As StampAndDocDDto
            Get
                Return Me.objStampAndDocDDto3Field
            End Get
            Set
                Me.objStampAndDocDDto3Field = value
            End Set
        End Property
        
        Public Property IStatus() As Integer
            Get
                Return Me.iStatusField
            End Get
            Set
                Me.iStatusField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' StampAndDocDDto shares the second XML namespace with FinancialParamerDDto. Its strDocType
    ''' and FStampDuty elements are therefore qualified under that namespace, not under the
    ''' namespace of the StmpWithDocReturnDDto that holds it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.common.messageinterface.business.mydca.dca21.com")>  _
    Public Class StampAndDocDDto
        
        Private strDocTypeField As String
        
        ''' <summary>
        ''' fStampDutyField is a String, even though the F prefix marks Double figures in
        ''' FinancialParamerDDto, so the duty reaches callers as text. Double.Parse uses the current
        ''' culture; under a culture that treats the period as a group separator, "150.00" parses as
        ''' 15000. Double.Parse(Nothing) throws ArgumentNullException, so check for Nothing first.
        ''' </summary>
        Private fStampDutyField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strDocType() As String
            Get
                Return Me.strDocTypeField
            End Get
            Set
                Me.strDocTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property FStampDuty() As String
            Get
                Return Me.fStampDutyField
            End Get
            Set
                Me.fStampDutyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AuthorisedPersonsBlockReturnDDto describes one person. The surname and forename are held as
    ''' separate strings and the address as a single string, alongside nationality, occupation and
    ''' an integer IStatus. A display name must be assembled by the caller, who must allow for
    ''' either part being Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class AuthorisedPersonsBlockReturnDDto
        
        Private strAddressDetailsField As String
        
        Private strNationalityField As String
        
        Private strOccupationField As String
        
        Private strSurNameField As String
        
        ''' <summary>
        ''' strForeName is declared after strSurName, so it is also written after it in outgoing
        ''' XML. Keep the order of these properties if objects of this type are ever serialized back
        ''' out.
        ''' </summary>
        Private strForeNameField As String
        
        Private iStatusField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strAddressDetails() As String
            Get
                Return Me.strAddressDetailsField
            End Get
            Set
                Me.strAddressDetailsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strNationality() As String
            Get
                Return Me.strNationalityField
            End Get
            Set
                Me.strNationalityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strOccupation() As String
            Get
                Return Me.strOccupationField
            End Get
            Set
                Me.strOccupationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strSurName() As String
            Get
                Return Me.strSurNameField
            End Get
            Set
                Me.strSurNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strForeName() As String
            Get
                Return Me.strForeNameField
            End Get
            Set
                Me.strForeNameField = value
            End Set
        End Property
        
        Public Property IStatus() As Integer
            Get
                Return Me.iStatusField
            End Get
            Set
                Me.iStatusField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ProposedCINAddReturnDDto shares the property names strCompanyAddressDetails, strCompanyName
    ''' and IStatus with ProposedCompanyWithRocCodeReturnDDto, but the two classes have no common
    ''' base type or interface. Code that handles both must read or copy each field from each class
    ''' separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class ProposedCINAddReturnDDto
        
        Private strCompanyAddressDetailsField As String
        
        Private strCompanyNameField As String
        
        ''' <summary>
        ''' strCIN is kept exactly as sent, with no length or pattern check in this class.
        ''' Validation, if any, happens in the calling code.
        ''' </summary>
        Private strCINField As String
        
        Private iStatusField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyAddressDetails() As String
            Get
                Return Me.strCompanyAddressDetailsField
            End Get
            Set
                Me.strCompanyAddressDetailsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyName() As String
            Get
                Return Me.strCompanyNameField
            End Get
            Set
                Me.strCompanyNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCIN() As String
            Get
                Return Me.strCINField
            End Get
            Set
                Me.strCINField = value
            End Set
        End Property
        
        Public Property IStatus() As Integer
            Get
                Return Me.iStatusField
            End Get
            Set
                Me.iStatusField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' CmpnyDetailsForSrnReturnDDto is the widest flat record in the set, with twenty-one strings
    ''' and an integer status. It holds both a CIN-side company name and an FCRN-side company name
    ''' together with their related location and code strings. Every string is nullable, so any
    ''' subset may arrive filled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class CmpnyDetailsForSrnReturnDDto
        
        Private iStatusField As Integer
        
        Private strCINCmpnyNameField As String
        
        ''' <summary>
        ''' A single string, strCINorFCRN, holds the identifier. strCINCmpnyName and
        ''' strFCRNCmpnyName are separate properties, so which name is filled depends on the
        ''' response, and the other may be Nothing. Read both before choosing which to show.
        ''' </summary>
        Private strCINorFCRNField As String
        
        ''' <summary>
        ''' The company address arrives as three separate line strings. String.Join treats a Nothing
        ''' entry as empty, so joining "A", Nothing and "C" with ", " yields "A, , C". Filter out
        ''' empty lines before joining.
        ''' </summary>
        Private strCmpnyAddressLn1Field As String
        
        Private strCmpnyAddressLn2Field As String
        
        Private strCmpnyAddressLn3Field As String
        
        Private strCmpnyCatgryField As String
        
        Private strCmpnyNameField As String
        
        Private strCmpnySubCatgryField As String
        
        Private strCmpnyTypeField As String
        
        Private strEmailIdField As String
        
        Private strFCRNCmpnyNameField As String
        
        Private strFCRNCountryField As String
        
        Private strFCRNCountryCodeField As String
        
        Private strFCRNOfficeTypeField As String
        
        Private strFCRNOthrsField As String
        
        ''' <summary>
        ''' strAltScheme, strCUID and the FCRN office-type and others strings pass through as opaque
        ''' text. No method in this class reads or interprets them.
        ''' </summary>
        Private strAltSchemeField As String
        
        Private strCountryField As String
        
        Private strCUIDField As String
        
        Private strStateField As String
        
        Private strCityCodeField As String
        
        ''' <summary>
        ''' strPinCode is a String, so leading zeros and any spacing survive exactly as sent.
        ''' Converting it to a number would drop a leading zero.
        ''' </summary>
        Private strPinCodeField As String
        
        Public Property IStatus() As Integer
            Get
                Return Me.iStatusField
            End Get
            Set
                Me.iStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCINCmpnyName() As String
            Get
                Return Me.strCINCmpnyNameField
            End Get
            Set
                Me.strCINCmpnyNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCINorFCRN() As String
            Get
                Return Me.strCINorFCRNField
            End Get
            Set
                Me.strCINorFCRNField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCmpnyAddressLn1() As String
            Get
                Return Me.strCmpnyAddressLn1Field
            End Get
            Set
                Me.strCmpnyAddressLn1Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCmpnyAddressLn2() As String
            Get
                Return Me.strCmpnyAddressLn2Field
            End Get
            Set
                Me.strCmpnyAddressLn2Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCmpnyAddressLn3() As String
            Get
                Return Me.strCmpnyAddressLn3Field
            End Get
            Set
                Me.strCmpnyAddressLn3Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCmpnyCatgry() As String
            Get
                Return Me.strCmpnyCatgryField
            End Get
            Set
                Me.strCmpnyCatgryField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCmpnyName() As String
            Get
                Return Me.strCmpnyNameField
            End Get
            Set
                Me.strCmpnyNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCmpnySubCatgry() As String
            Get
                Return Me.strCmpnySubCatgryField
            End Get
            Set
                Me.strCmpnySubCatgryField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCmpnyType() As String
            Get
                Return Me.strCmpnyTypeField
            End Get
            Set
                Me.strCmpnyTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strEmailId() As String
            Get
                Return Me.strEmailIdField
            End Get
            Set
                Me.strEmailIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strFCRNCmpnyName() As String
            Get
                Return Me.strFCRNCmpnyNameField
            End Get
            Set
                Me.strFCRNCmpnyNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strFCRNCountry() As String
            Get
                Return Me.strFCRNCountryField
            End Get
            Set
                Me.strFCRNCountryField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strFCRNCountryCode() As String
            Get
                Return Me.strFCRNCountryCodeField
            End Get
            Set
                Me.strFCRNCountryCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strFCRNOfficeType() As String
            Get
                Return Me.strFCRNOfficeTypeField
            End Get
            Set
                Me.strFCRNOfficeTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strFCRNOthrs() As String
            Get
                Return Me.strFCRNOthrsField
            End Get
            Set
                Me.strFCRNOthrsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strAltScheme() As String
            Get
                Return Me.strAltSchemeField
            End Get
            Set
                Me.strAltSchemeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCountry() As String
            Get
                Return Me.strCountryField
            End Get
            Set
                Me.strCountryField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCUID() As String
            Get
                Return Me.strCUIDField
            End Get
            Set
                Me.strCUIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strState() As String
            Get
                Return Me.strStateField
            End Get
            Set
                Me.strStateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCityCode() As String
            Get
                Return Me.strCityCodeField
            End Get
            Set
                Me.strCityCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPinCode() As String
            Get
                Return Me.strPinCodeField
            End Get
            Set
                Me.strPinCodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' DIN3ReturnDto ends in Dto rather than DDto and holds two different status integers, IStatus
    ''' and status. Each serializes to its own element and is set independently, so reading one says
    ''' nothing about the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class DIN3ReturnDto
        
        Private iStatusField As Integer
        
        Private strAddressField As String
        
        Private strFathNameField As String
        
        Private strNameField As String
        
        ''' <summary>
        ''' dob and strDateOfApproval are raw strings. An absent or nil element leaves them Nothing,
        ''' so any date parsing must guard against Nothing before calling a parse method.
        ''' </summary>
        Private dobField As String
        
        ''' <summary>
        ''' statusField is a second Integer kept alongside iStatusField. Both default to 0 when
        ''' their element is missing, so a response carrying only one of them leaves the other at 0.
        ''' </summary>
        Private statusField As Integer
        
        Private strDateOfApprovalField As String
        
        Public Property IStatus() As Integer
            Get
                Return Me.iStatusField
            End Get
            Set
                Me.iStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strAddress() As String
            Get
                Return Me.strAddressField
            End Get
            Set
                Me.strAddressField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strFathName() As String
            Get
                Return Me.strFathNameField
            End Get
            Set
                Me.strFathNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strName() As String
            Get
                Return Me.strNameField
            End Get
            Set
                Me.strNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property dob() As String
            Get
                Return Me.dobField
            End Get
            Set
                Me.dobField = value
            End Set
        End Property
        
        Public Property status() As Integer
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strDateOfApproval() As String
            Get
                Return Me.strDateOfApprovalField
            End Get
            Set
                Me.strDateOfApprovalField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' SRNDetails67ReturnDDto carries twenty-two strings and an integer status. It holds the
    ''' company address both as one strCompanyAddressDetails string and as separate lines with city,
    ''' district, state, country and PIN parts. It also carries the form number, defect details and
    ''' two dates.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://dto.eforms.business.mydca.dca21.com")>  _
    Public Class SRNDetails67ReturnDDto
        
        Private statusField As Integer
        
        Private strCinField As String
        
        ''' <summary>
        ''' Nothing in this class derives strCompanyAddressDetails from strCompanyAddressLn1 to
        ''' strCompanyAddressLn3 or the other way round. Both are stored as received and may
        ''' disagree, so callers should choose one source for any given use.
        ''' </summary>
        Private strCompanyAddressDetailsField As String
        
        Private strCompanyNameField As String
        
        Private strCuidField As String
        
        ''' <summary>
        ''' strDefectDetails is free text held as a single string. Any line breaks or separators
        ''' inside it are kept unchanged by the serializer.
        ''' </summary>
        Private strDefectDetailsField As String
        
        Private strEmailField As String
        
        Private strFormNoField As String
        
        Private strGlnField As String
        
        Private strNamePersonField As String
        
        Private strCityField As String
        
        Private strCompanyAddressLn1Field As String
        
        Private strCompanyAddressLn2Field As String
        
        Private strCompanyAddressLn3Field As String
        
        ''' <summary>
        ''' Names and codes for country, state and district are kept as independent strings. Nothing
        ''' ties strState to strStateCode or strCountry to strCountryCode, so a lookup keyed on one
        ''' should not assume the other matches.
        ''' </summary>
        Private strCountryField As String
        
        Private strCountryCodeField As String
        
        Private strDistCodeField As String
        
        Private strPinCodeField As String
        
        Private strStateField As String
        
        Private strStateCodeField As String
        
        Private strProfCheckField As String
        
        ''' <summary>
        ''' dateFilingSrn and dateSrn are unparsed strings, as are the dates in the other records
        ''' here. Working out the gap between them means parsing both in the service's format;
        ''' subtracting the strings is not possible.
        ''' </summary>
        Private dateFilingSrnField As String
        
        Private dateSrnField As String
        
        Public Property status() As Integer
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCin() As String
            Get
                Return Me.strCinField
            End Get
            Set
                Me.strCinField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyAddressDetails() As String
            Get
                Return Me.strCompanyAddressDetailsField
            End Get
            Set
                Me.strCompanyAddressDetailsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyName() As String
            Get
                Return Me.strCompanyNameField
            End Get
            Set
                Me.strCompanyNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCuid() As String
            Get
                Return Me.strCuidField
            End Get
            Set
                Me.strCuidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strDefectDetails() As String
            Get
                Return Me.strDefectDetailsField
            End Get
            Set
                Me.strDefectDetailsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strEmail() As String
            Get
                Return Me.strEmailField
            End Get
            Set
                Me.strEmailField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strFormNo() As String
            Get
                Return Me.strFormNoField
            End Get
            Set
                Me.strFormNoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strGln() As String
            Get
                Return Me.strGlnField
            End Get
            Set
                Me.strGlnField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strNamePerson() As String
            Get
                Return Me.strNamePersonField
            End Get
            Set
                Me.strNamePersonField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCity() As String
            Get
                Return Me.strCityField
            End Get
            Set
                Me.strCityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyAddressLn1() As String
            Get
                Return Me.strCompanyAddressLn1Field
            End Get
            Set
                Me.strCompanyAddressLn1Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyAddressLn2() As String
            Get
                Return Me.strCompanyAddressLn2Field
            End Get
            Set
                Me.strCompanyAddressLn2Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCompanyAddressLn3() As String
            Get
                Return Me.strCompanyAddressLn3Field
            End Get
            Set
                Me.strCompanyAddressLn3Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCountry() As String
            Get
                Return Me.strCountryField
            End Get
            Set
                Me.strCountryField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strCountryCode() As String
            Get
                Return Me.strCountryCodeField
            End Get
            Set
                Me.strCountryCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strDistCode() As String
            Get
                Return Me.strDistCodeField
            End Get
            Set
                Me.strDistCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strPinCode() As String
            Get
                Return Me.strPinCodeField
            End Get
            Set
                Me.strPinCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strState() As String
            Get
                Return Me.strStateField
            End Get
            Set
                Me.strStateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strStateCode() As String
            Get
                Return Me.strStateCodeField
            End Get
            Set
                Me.strStateCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property strProfCheck() As String
            Get
                Return Me.strProfCheckField
            End Get
            Set
                Me.strProfCheckField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property dateFilingSrn() As String
            Get
                Return Me.dateFilingSrnField
            End Get
            Set
                Me.dateFilingSrnField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property dateSrn() As String
            Get
                Return Me.dateSrnField
            End Get
            Set
                Me.dateSrnField = value
            End Set
        End Property
    End Class
    
End Namespace
