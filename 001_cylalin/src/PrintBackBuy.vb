' Shows purchase return records in RptBackBuy, filtered by KeyString as a raw WHERE condition; the
' default "1=1" selects every row.
Imports Wuming

Public Class PrintBackBuy

    Public KeyString As String = "1=1"
    Dim OperatData As New Operation(Access.Connection.Connect)
    Private Sub PrintBackBuy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim stb As New RptBackBuy

        stb.SetDataSource(OperatData.GetDataTable("select 单号,供应商编号,供应商名称,退货员 ,总额,已收,日期,状态 from 采购退货记录 Where " + KeyString))
        CrystalReportViewer1.ReportSource = stb
    End Sub
End Class
