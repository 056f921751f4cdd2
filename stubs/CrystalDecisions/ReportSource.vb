' Stand-in for Crystal Reports' CrystalDecisions.ReportSource (report caching) and CrystalDecisions.Shared
' types that the typed report classes name. Plain stand-in: a renderer.
Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
    End Class

End Namespace

Namespace CrystalDecisions.[Shared]

    Public Class ExportOptions
    End Class

    Public Interface IParameterField
        Property Name As String
    End Interface

    Public Class RequestContext
    End Class

End Namespace
