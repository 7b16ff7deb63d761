' On load, totals quantity and amount per part from the purchased-parts table, sorts parts by
' total amount, largest first, and shows the result in RptBuySort.
Partial Public Class PrintBuySorted

    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)

    Private Sub PrintBuySorted_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RptBuySort As New cylalin.RptBuySort
        RptBuySort.SetDataSource(OperatData.GetDataTable("select 配件编号,配件名称,sum(数量),sum(总额)  from 采购配件材料  Group by 配件编号,配件名称 order by sum(总额) Desc"))
        CrystalReportViewer1.ReportSource = RptBuySort
    End Sub
End Class
