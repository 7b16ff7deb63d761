Imports Wuming
Public Class PrintBuy
    Public KeyString As String = "1=1"
    Dim OperatData As New Operation(Access.Connection.Connect)
    Private Sub PrintBuy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RptCustomer As New RptBuy
        ' Loads the 采购记录 rows matching KeyString; only these eight columns reach the report.
        RptCustomer.SetDataSource(OperatData.GetDataTable("select 单号,供应商编号,供应商名称,导购员 ,总额,已付,日期,状态 from 采购记录 Where " & KeyString))
        Me.CrystalReportViewer1.ReportSource = RptCustomer
    End Sub
End Class
