' Shows a Crystal Reports report filled from the 采购订单 table, filtered by KeyString, which the
' calling form must set before Load runs.
Imports System
Imports System.Drawing.Image
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class PrintBuyOrder
    Public KeyString As String = "1=1"
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    Private Sub PrintBuyOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim rpt As New RptBuyOrder
        ' KeyString is appended verbatim after Where, so the default 1=1 selects every row.
        rpt.SetDataSource( _
            OperatData.GetDataTable("select 单号,供应商编号,供应商名称,导购员 ,总额,已付,开单日期,日期,状态 from 采购订单 Where " & KeyString))

        CrystalReportViewer1.ReportSource = rpt
    End Sub

End Class
