' On load, fills RptEmployee with every employee's name, gender, phone, mobile, ID number and
' address and shows it in the viewer.
Partial Public Class PrintEmployee

    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    Private Sub PrintEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RptEmp As New cylalin.RptEmployee
        RptEmp.SetDataSource(OperatData.GetDataTable("select 姓名,性别,电话,手机,身份证 ,地址 from 员工档案"))
        CrystalReportViewer1.ReportSource = RptEmp
    End Sub
End Class
