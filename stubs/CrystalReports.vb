' Stand-in for Crystal Reports, a report renderer that cannot be had here. It holds only the
' members the program touches; the viewer paints the name of the report it was given and nothing else.
Imports System.ComponentModel

Namespace Global.CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.Control

        Private _reportSource As Object
        Public Property ActiveViewIndex As Integer
        Public Property BorderStyle As System.Windows.Forms.BorderStyle
        Public Property DisplayGroupTree As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String

        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(ByVal value As Object)
                _reportSource = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Does nothing here; the real viewer's Zoom sets the report's display magnification.
        ''' </summary>
        Public Sub Zoom(ByVal percent As Integer)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            If _reportSource IsNot Nothing Then
                ' Draws only the file name of a string source; the real viewer renders the report
                ' itself and also takes a ReportDocument, which CStr here cannot convert.
                e.Graphics.DrawString(System.IO.Path.GetFileName(CStr(_reportSource).Replace("\", "/")), Font, Drawing.Brushes.Black, 10, 10)
            End If
        End Sub
    End Class
End Namespace

Namespace Global.CrystalDecisions.CrystalReports.Engine
    Public Class ReportDocument
        Inherits Component
    End Class

    Public Class Section
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
        Public ReadOnly Property ReportDefinition As New ReportDefinition
    End Class
End Namespace

Namespace Global.CrystalDecisions.ReportSource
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

Namespace Global.CrystalDecisions.Shared
    Public Class RequestContext
    End Class

    Public Class ExportOptions
    End Class
End Namespace
