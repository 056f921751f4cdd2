' Stand-in for Crystal Reports' engine (CrystalDecisions.CrystalReports.Engine), a report renderer:
' a plain stand-in that holds the report's sections and parameter fields so the typed report classes
' (rpt_ErrorListElement, rpt_ErrorValues) compile and construct. It renders nothing.
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Public Overridable Property ResourceName As String

        Public ReadOnly Property ReportDefinition As New ReportDefinition

        Public ReadOnly Property DataDefinition As New DataDefinition
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New List(Of IParameterField)
    End Class

    Public Class Section
        Public Property Name As String
    End Class

End Namespace
