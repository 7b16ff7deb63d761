''' <summary>
''' Shows RptSaleOrder filled from 销售订单 rows that match KeyString, which is appended after Where.
''' Set KeyString before the form loads, or the default 1=1 selects every row.
''' </summary>
Public Class PrintSaleOrder
    Public KeyString As String = "1=1"
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    Private Sub PrintSaleOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rpt As New RptSaleOrder
        rpt.SetDataSource(OperatData.GetDataTable("select 单号,客户编号,客户名称,业务员 ,总额,已收,开单日期,日期,状态,说明 from 销售订单 Where " & KeyString))
        CrystalReportViewer1.ReportSource = rpt

    End Sub
End Class
