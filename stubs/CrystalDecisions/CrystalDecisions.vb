' Stand-in for the Crystal Reports runtime, a report renderer that is not part of this project.
' It holds only the types and members that ElreRo uses. The .rpt layouts are not needed: a
' report keeps the data set bound to it, and the viewer shows that data set's rows in a grid.

Namespace CrystalDecisions.Shared
    Public Class RequestContext
    End Class

    Public Class ExportOptions
    End Class
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class Section
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Friend Property FileName As String
        Friend Property DataSource As DataSet

        Public Sub Load(ByVal filename As String)
            Me.FileName = filename
        End Sub

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            DataSource = dataSet
        End Sub

        Public Sub Close()
            DataSource = Nothing
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class
End Namespace

Namespace CrystalDecisions.ReportSource
    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As [Shared].RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    ''' <summary>
    ''' Shows the first table of the data set bound to the report it is given.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
        Private source As Object

        Public Sub New()
            Controls.Add(grid)
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                Dim report = TryCast(value, CrystalReports.Engine.ReportDocument)
                If report Is Nothing OrElse report.DataSource Is Nothing OrElse report.DataSource.Tables.Count = 0 Then
                    grid.DataSource = Nothing
                Else
                    grid.DataSource = report.DataSource.Tables(0)
                End If
            End Set
        End Property
    End Class
End Namespace
