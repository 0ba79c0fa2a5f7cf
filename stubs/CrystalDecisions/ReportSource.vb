' Stand-in for the Crystal Reports runtime's CrystalDecisions.ReportSource namespace: the cache
' interface that the generated CachedRPT... classes implement.
Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable() As Boolean
        Property ShareDBLogonInfo() As Boolean
        Property CacheTimeOut() As System.TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As System.TimeSpan = System.TimeSpan.FromHours(6)
    End Class

End Namespace
