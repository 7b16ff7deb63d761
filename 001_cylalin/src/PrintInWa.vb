' Shows the 库存输出 stock table in a Crystal Reports viewer: on load, RptInWa is bound to a DataTable
' read through Wuming.Operation.
Imports Access.Connection

Public Class PrintInWa
    Dim OperatData As New Wuming.Operation(Connect)

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Private Sub PrintInWa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rpt As New RptInWa
        ' Crystal binds report fields by column name, so renaming a column here detaches that
        ' field.
        rpt.SetDataSource(OperatData.GetDataTable("select 配件编号,配件名称,品牌,型号 ,采购量,销售量,库存量 from 库存输出"))
        CrystalReportViewer1.ReportSource = rpt
    End Sub
End Class
