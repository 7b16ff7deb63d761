' Shows the 财务统计 finance table in a Crystal Reports viewer: on load, RptMoneyCount is bound to a
' DataTable read through Wuming.Operation.
Imports Access.Connection

Public Class PrintMoneyCount
    Dim OperatData As New Wuming.Operation(Connect)

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Private Sub PrintMoneyCount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rpt As New RptMoneyCount
        ' The query has no filter or ordering, so every 财务统计 row appears in the order the database
        ' returns it.
        rpt.SetDataSource(OperatData.GetDataTable("select 项目用途,金额,类型,交易 from 财务统计"))
        CrystalReportViewer1.ReportSource = rpt
    End Sub
End Class
