' Stand-in for the Crystal Reports runtime, a report renderer that is not rebuilt here. A report
' keeps the rows it is given, and the viewer shows them in a plain read-only grid.

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class ReportClass
        Inherits System.ComponentModel.Component

        Private Rows As DataTable

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            Rows = dataTable
        End Sub

        ''' <summary>
        ''' The rows the viewer shows: those given to SetDataSource.
        ''' </summary>
        Public Overridable ReadOnly Property Data() As DataTable
            Get
                Return Rows
            End Get
        End Property
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits UserControl

        Public ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
        Public ActiveViewIndex As Integer
        Public DisplayGroupTree As Boolean
        Public SelectionFormula As String
        Public ShowCloseButton As Boolean
        Public ShowGroupTreeButton As Boolean
        Public ViewTimeSelectionFormula As String

        Public Sub New()
            Controls.Add(Grid)
        End Sub

        Private Report As CrystalDecisions.CrystalReports.Engine.ReportClass
        Public Property ReportSource() As Object
            Get
                Return Report
            End Get
            Set(ByVal value As Object)
                Report = value
                Grid.DataSource = Report.Data
            End Set
        End Property
    End Class
End Namespace
