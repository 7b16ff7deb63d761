' On load, fills RptGuest with every customer's number, name, type, contact, phones, fax and
' notes, and shows it in the viewer.
Partial Public Class PrintGuest

    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    Private Sub PrintGuest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rptGuest As New cylalin.RptGuest
        rptGuest.SetDataSource(OperatData.GetDataTable("select 客户编号,客户名称,客户类型,联系人 ,电话,手机,传真,备注 from 客户信息"))
        CrystalReportViewer1.ReportSource = rptGuest
    End Sub
End Class
