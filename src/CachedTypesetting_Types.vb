Option Strict On
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

''' <summary>
''' Cache wrapper that hands out Typesetting_Types instances for report caching.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedTypesetting_Types
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

#Region "ICachedReport Members"

    Public Overridable Function [GetCustomizedCacheKey](ByVal request As RequestContext) As String _
    Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String
        'The cache key MUST change when an instance of the report should not be 
        ' re-used from cache.
        '
        'Exporting to PDF does not affect generation of the key.
        'Exporting to the following formats can affect the key, if applicable.
        ' If the report uses the corresponding property.
        '   Editable RTF (affected by the "EnableEditing" property)
        '   Character Separated Values (affected by the "UseReportNumberFormat" property)
        '   Paginated Text (affected by the numerous "Text Export" properties in ReportExportOptions)

        key = Nothing

        ' The request is never inspected, so every request gets the same key.
        Return key
    End Function

    Public Overridable Property IsCacheable() As Boolean _
    Implements ICachedReport.IsCacheable
        Get
            ' These properties are fixed, and their setters ignore the value.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean _
    Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Each cached report keeps its own logon details rather than sharing them.
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan _
    Implements ICachedReport.CacheTimeOut
        Get
            ' The library default timeout is used and cannot be changed through this class.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As System.TimeSpan)
            ' Do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements _
    ICachedReport.CreateReport
        ' A new report is built on every call. Reuse is left to the cache.
        Dim [document] As New Typesetting_Types()

        ' Copying Site places the report in the same container as this component.
        [document].Site = Me.Site
        Return [document]
    End Function

#End Region

End Class
