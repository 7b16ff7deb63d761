' Shows the 会员信息 member table in a Crystal Reports viewer: on load, RptMember is bound to a
' DataTable read through Wuming.Operation.
Imports Access.Connection

Public Class PrintMember
    Dim OperatData As New Wuming.Operation(Connect)

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Private Sub PrintMember_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rpt As New RptMember
        ' The query has no filter, so all member cards are listed, whatever their 状态.
        rpt.SetDataSource(OperatData.GetDataTable("select 卡号,卡类型,客户名称,发卡日期,卡余额 ,折扣,状态 from 会员信息"))
        CrystalReportViewer1.ReportSource = rpt
    End Sub
End Class
