' Shows the 配件材料 parts table in a Crystal Reports viewer: on load, RptMaterial is bound to a
' DataTable read through Wuming.Operation.
Imports Access.Connection

Public Class PrintMaterial
    Dim OperatData As New Wuming.Operation(Connect)

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Private Sub PrintMaterial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rpt As New RptMaterial

        ' The query has no filter, so every parts row is printed, and it runs again on each Load.
        rpt.SetDataSource(OperatData.GetDataTable("select 编号,名称,品牌,型号 ,进价,售价,备注 from 配件材料"))
        CrystalReportViewer1.ReportSource = rpt
    End Sub
End Class
