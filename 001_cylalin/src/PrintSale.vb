Imports Access.Connection

Public Class PrintSale
    Public KeyString As String = "1=1"
    Dim OperatData As New Wuming.Operation(Connect)

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Private Sub PrintSale_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rpt As New RptSale
        ' Reads the rows of 销售记录 matching KeyString; columns must match the fields RptSale was
        ' designed with.
        rpt.SetDataSource(OperatData.GetDataTable("select 单号,客户编号,客户名称,业务员 ,总额,已收,日期,状态,说明 from 销售记录 Where " & KeyString))
        CrystalReportViewer1.ReportSource = rpt
    End Sub
End Class
