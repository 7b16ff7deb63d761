' Shows the 供应商信息 supplier table in a Crystal Reports viewer: on load, RptProvider is bound to a
' DataTable read through Wuming.Operation.
Imports Access.Connection

Public Class PrintProvider
    Dim OperatData As New Wuming.Operation(Connect)

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Private Sub PrintProvider_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rpt As New RptProvider
        ' Crystal binds report fields by column name, so these seven columns must keep the names
        ' the report expects.
        rpt.SetDataSource(OperatData.GetDataTable("select 供应商编号,供应商名称,供应商类型,联系人 ,电话,传真,邮编 from 供应商信息"))
        CrystalReportViewer1.ReportSource = rpt
    End Sub
End Class
