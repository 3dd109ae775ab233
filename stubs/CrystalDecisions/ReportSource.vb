' Stand-in: the report engine the program was written against is a commercial product that no
' package registry serves, so it is not rebuilt here. This file holds only the cache contract
' the typed reports' Cached<Name> wrappers implement; nothing here caches anything.
Option Strict On
Option Explicit On

Imports System
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.ReportSource

    ''' <summary>
    ''' A component that makes a report on request and says how long it may be kept.
    ''' </summary>
    Public Interface ICachedReport
        Property IsCacheable() As Boolean
        Property ShareDBLogonInfo() As Boolean
        Property CacheTimeOut() As TimeSpan
        Function GetCustomizedCacheKey(ByVal request As RequestContext) As String
        Function CreateReport() As ReportDocument
    End Interface

    ''' <summary>
    ''' Defaults for ICachedReport.
    ''' </summary>
    Public NotInheritable Class CachedReportConstants

        ''' <summary>
        ''' Cache timeout the wrappers report (ten minutes in this stand-in).
        ''' </summary>
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromMinutes(10)

        Private Sub New()
        End Sub
    End Class

End Namespace
