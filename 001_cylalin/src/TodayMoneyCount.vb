''' <summary>
''' Fills a six-row ListView where each row holds a label, a direction word and two summed amounts
''' from one record table, and copies those rows into the 财务统计 table. Timer1's Tick does all of this
''' and then disables the timer, so each pass runs once per enabling; the refresh menu item enables
''' it again. While the form is loaded or active, it hands its menu items, timer and list view to
''' MainFrm and leaves only MainFrm's print button enabled. Closing clears those references and
''' disables printing too. The print item opens a separate PrintMoneyCount form.
''' </summary>
Public Class TodayMoneyCount
    ''' <summary>
    ''' Every count, sum, delete and insert in the Tick handler goes through this one instance,
    ''' which is built once per form from Access.Connection.Connect.
    ''' </summary>
    Private OperatData As New Wuming.Operation(Access.Connection.Connect)
#Region "资金统计窗体的激活/打开/关闭"

    ''' <summary>
    ''' This repeats the registration done in Load, so MainFrm's references point at whichever form
    ''' was activated last.
    ''' </summary>
    Private Sub CountMoney_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        MainFrm.ToolMenuAdd = Me.添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = Me.修改EToolStripMenuItem
        MainFrm.ToolMenuDel = Me.删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = Me.详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = Me.打印PToolStripMenuItem
        MainFrm.ToolMenuFind = Me.查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = Me.刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Me.Timer1
        MainFrm.ToolMenuListView = Me.ListView1

        MainFrm.ToolAdd.Enabled = False
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = False
        MainFrm.ToolPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' MainFrm keeps no reference to this closed form's controls afterwards, and unlike Load and
    ''' Activated, printing is disabled as well.
    ''' </summary>
    Private Sub CountMoney_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainFrm.ToolMenuAdd = Nothing
        MainFrm.ToolMenuEdit = Nothing
        MainFrm.ToolMenuDel = Nothing
        MainFrm.ToolMenuDetailed = Nothing
        MainFrm.ToolMenuPrint = Nothing
        MainFrm.ToolMenuFind = Nothing
        MainFrm.ToolMenuReFresh = Nothing
        MainFrm.ToolMenuTimer = Nothing
        MainFrm.ToolMenuListView = Nothing

        MainFrm.ToolAdd.Enabled = False
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = False
        MainFrm.ToolPrint.Enabled = False
    End Sub

    ''' <summary>
    ''' This matches Activated and covers the form's first display.
    ''' </summary>
    Private Sub CountMoney_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MainFrm.ToolMenuAdd = Me.添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = Me.修改EToolStripMenuItem
        MainFrm.ToolMenuDel = Me.删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = Me.详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = Me.打印PToolStripMenuItem
        MainFrm.ToolMenuFind = Me.查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = Me.刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Me.Timer1
        MainFrm.ToolMenuListView = Me.ListView1

        MainFrm.ToolAdd.Enabled = False
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = False
        MainFrm.ToolPrint.Enabled = True
    End Sub
#End Region

#Region "显示资金统计"
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i As Integer
        ' Clearing first keeps the item count at exactly six, so the fixed indexes 0 to 5 used
        ' below line up with the rows built here.
        ListView1.Items.Clear()
        For i = 0 To 5
            Dim str As String = " "
            ' Each item starts as " " with image index i and gets four blank subitems, giving
            ' columns 0 to 4. The code below fills only columns 0 to 3.
            Dim lsvit As New ListViewItem(str, i)
            Dim j As Integer
            For j = 1 To 4
                lsvit.SubItems.Add(" ")
            Next
            ListView1.Items.AddRange(New ListViewItem() {lsvit})
        Next
        ' In every row, column 0 is the label, column 1 the direction, column 2 the summed 总额, and
        ' column 3 the summed 已付 or 已收.
        ListView1.Items(0).SubItems(0).Text = "采购配件"
        ListView1.Items(0).SubItems(1).Text = "付出"
        ' The count check sends an empty table to the Else branch, so both amount columns show "0"
        ' instead of the sum query's result for no rows.
        If OperatData.GetUniqueValue("Select Count(*) from 采购记录") > 0 Then
            ' Only this 总额 sum is filtered on 日期. The 已付 sum in column 3 of the same row covers
            ' every record.
            ListView1.Items(0).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 采购记录  Where 日期 >='#1-2-2007#'")
            ListView1.Items(0).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已付) from 采购记录 ")
        Else
            ListView1.Items(0).SubItems(2).Text = "0"
            ListView1.Items(0).SubItems(3).Text = "0"
        End If
        ListView1.Items(1).SubItems(0).Text = "采购退货"
        ListView1.Items(1).SubItems(1).Text = "收入"
        If OperatData.GetUniqueValue("Select Count(*) from 采购退货记录") > 0 Then
            ListView1.Items(1).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 采购退货记录 ")
            ListView1.Items(1).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已收) from 采购退货记录 ")
        Else
            ListView1.Items(1).SubItems(2).Text = "0"
            ListView1.Items(1).SubItems(3).Text = "0"
        End If

        ListView1.Items(2).SubItems(0).Text = "销售配件"
        ListView1.Items(2).SubItems(1).Text = "收入"
        If OperatData.GetUniqueValue("Select Count(*) from 销售记录") > 0 Then
            ListView1.Items(2).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 销售记录 ")
            ListView1.Items(2).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已收) from 销售记录 ")
        Else
            ListView1.Items(2).SubItems(2).Text = "0"
            ListView1.Items(2).SubItems(3).Text = "0"
        End If
        ListView1.Items(3).SubItems(0).Text = "销售退货"
        ListView1.Items(3).SubItems(1).Text = "付出"
        If OperatData.GetUniqueValue("Select Count(*) from 销售退货记录") > 0 Then
            ListView1.Items(3).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 销售退货记录 ")
            ListView1.Items(3).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已付) from 销售退货记录 ")
        Else
            ListView1.Items(3).SubItems(2).Text = "0"
            ListView1.Items(3).SubItems(3).Text = "0"
        End If

        ListView1.Items(4).SubItems(0).Text = "采购订单"
        ListView1.Items(4).SubItems(1).Text = "付出"
        If OperatData.GetUniqueValue("Select Count(*) from 采购订单") > 0 Then
            ListView1.Items(4).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 采购订单 ")
            ListView1.Items(4).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已付) from 采购订单 ")
        Else
            ListView1.Items(4).SubItems(2).Text = "0"
            ListView1.Items(4).SubItems(3).Text = "0"
        End If

        ListView1.Items(5).SubItems(0).Text = "销售订单"
        ListView1.Items(5).SubItems(1).Text = "收入"
        If OperatData.GetUniqueValue("Select Count(*) from 销售订单") > 0 Then
            ListView1.Items(5).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 销售订单 ") & ""
            ListView1.Items(5).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已收) from 销售订单 ")
        Else
            ListView1.Items(5).SubItems(2).Text = "0"
            ListView1.Items(5).SubItems(3).Text = "0"
        End If

        ' Emptying the table first means it holds only the six rows from this pass, so repeated
        ' refreshes do not pile up rows.
        OperatData.DeleteRecords("Delete * from 财务统计")
        For i = 0 To ListView1.Items.Count - 1
            ' Columns 2 and 3 are spliced in unquoted as numbers, while columns 0 and 1 are
            ' quoted. For example, sums of 500 and 300 on row 0 give Values (
            ' '采购配件',500,'付出',300).
            OperatData.InsertRecords("Insert into 财务统计 (项目用途,金额,类型,交易) Values ( '" & Me.ListView1.Items(i).SubItems(0).Text & "'," & Me.ListView1.Items(i).SubItems(2).Text & ",'" & Me.ListView1.Items(i).SubItems(1).Text & "'," & Me.ListView1.Items(i).SubItems(3).Text & ")")
        Next i
        ' With the timer disabled, each enabling yields exactly one rebuild.
        Timer1.Enabled = False
    End Sub

#End Region

#Region "打印当日资金统计表格"

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        ' Every click creates and shows a new, non-modal PrintMoneyCount.
        Dim PrintMoney As New PrintMoneyCount()
        PrintMoney.Show()

    End Sub

#End Region

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' The refresh does no work here; enabling the timer makes the next Tick rebuild the list
        ' and the 财务统计 rows.
        Me.Timer1.Enabled = True
    End Sub
End Class
