''' <summary>
''' Displays sales-return records in a Crystal report, filtered by KeyString.
''' </summary>
Public Class PrintBackSale

    Public KeyString As String = "1=1"
    Dim OperatData As Wuming.Operation = New Wuming.Operation(Access.Connection.Connect)
    Private Sub PrintBackSale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rptBackSale As New RptBackSale
        ' KeyString is appended after Where unchanged, so it must be set before Load; its default
        ' of 1=1 selects every row.
        rptBackSale.SetDataSource(OperatData.GetDataTable("select 单号,客户编号,客户名称,退货员 ,总额,已付,日期,状态,说明 from 销售退货记录 Where " & KeyString))
        CrystalReportViewer1.ReportSource = rptBackSale
    End Sub
End Class
