''' <summary>
''' Builds a six-row money summary, one row per source table (purchases, purchase returns, sales,
''' sales returns, purchase orders and sales orders), showing a direction label, the summed 总额 and
''' the summed paid or received amount. It then rewrites the 财务统计 table from those rows. All of this
''' happens in the Timer1 tick, which runs once and then switches the timer off; the refresh menu
''' item switches it back on. Load and Activated hand this form's menu items, timer and list view to
''' MainFrm's shared slots, and FormClosed empties them so MainFrm stops pointing at a closed form.
''' </summary>
Public Class CountMoney
    '加个数据操作权限
    Private OperatData As New Wuming.Operation(Access.Connection.Connect)
    ''' <summary>
    ''' Runs again each time the form regains focus, so when child forms share MainFrm the main
    ''' toolbar is pointed back at this form's items; only print is enabled, while add, delete, edit
    ''' and find stay off.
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
    ''' Clears every slot set in Load and Activated and disables print as well, so no main toolbar
    ''' button stays wired to this closed form's controls.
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
    ''' Same wiring as Activated, done once when the form first loads.
    ''' </summary>
    Private Sub CountMoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
    ''' Recomputes the whole summary from the database each time it fires.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Clearing and recreating the rows keeps repeated refreshes from stacking duplicates; each
        ' of the six rows gets its item text plus four blank subitems, so cells 0 to 4 exist
        ' before the fixed indices below write into them, and row i uses image index i.
        ListView1.Items.Clear()
        For i As Integer = 0 To 5
            Dim NewText As String = " "
            Dim NewListViewItem As New ListViewItem(NewText, i)
            For j As Integer = 1 To 4
                NewListViewItem.SubItems.Add(" ")
            Next
            ListView1.Items.AddRange(New ListViewItem() {NewListViewItem})
        Next
        '采购配件
        ListView1.Items.Item(0).SubItems(0).Text = "采购配件"
        ListView1.Items.Item(0).SubItems(1).Text = "付出"
        ' The count check comes first because SQL SUM over an empty table returns NULL rather than
        ' 0; with no rows the cells are set to "0" so the insert below still gets a number. For
        ' example, two rows with 总额 100 and 50 put "150" in cell 2.
        If OperatData.GetUniqueValue("Select Count(*) from 采购记录") > 0 Then
            ListView1.Items.Item(0).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 采购记录 ")
            ListView1.Items.Item(0).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已付) from 采购记录 ")
        Else
            ListView1.Items.Item(0).SubItems(2).Text = "0"
            ListView1.Items.Item(0).SubItems(3).Text = "0"
        End If

        '采购退货
        ListView1.Items.Item(1).SubItems(0).Text = "采购退货"
        ListView1.Items.Item(1).SubItems(1).Text = "收入"
        ' Same pattern as above; each later block differs only in the table and whether cell 3
        ' sums 已付 or 已收.
        If OperatData.GetUniqueValue("Select Count(*) from 采购退货记录") > 0 Then
            ListView1.Items.Item(1).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 采购退货记录 ")
            ListView1.Items.Item(1).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已收) from 采购退货记录 ")
        Else
            ListView1.Items.Item(1).SubItems(2).Text = "0"
            ListView1.Items.Item(1).SubItems(3).Text = "0"
        End If

        '销售配件
        ListView1.Items.Item(2).SubItems(0).Text = "销售配件"
        ListView1.Items.Item(2).SubItems(1).Text = "收入"
        If OperatData.GetUniqueValue("Select Count(*) from 销售记录") > 0 Then
            ListView1.Items.Item(2).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 销售记录 ")
            ListView1.Items.Item(2).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已收) from 销售记录 ")
        Else
            ListView1.Items.Item(2).SubItems(2).Text = "0"
            ListView1.Items.Item(2).SubItems(3).Text = "0"
        End If

        '销售退货
        ListView1.Items.Item(3).SubItems(0).Text = "销售退货"
        ListView1.Items.Item(3).SubItems(1).Text = "付出"
        If OperatData.GetUniqueValue("Select Count(*) from 销售退货记录") > 0 Then
            ListView1.Items.Item(3).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 销售退货记录 ")
            ListView1.Items.Item(3).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已付) from 销售退货记录 ")
        Else
            ListView1.Items.Item(3).SubItems(2).Text = "0"
            ListView1.Items.Item(3).SubItems(3).Text = "0"
        End If
        '采购订单
        ListView1.Items.Item(4).SubItems(0).Text = "采购订单"
        ListView1.Items.Item(4).SubItems(1).Text = "付出"
        If OperatData.GetUniqueValue("Select Count(*) from 采购订单") > 0 Then
            ListView1.Items.Item(4).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 采购订单 ")
            ListView1.Items.Item(4).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已付) from 采购订单 ")
        Else
            ListView1.Items.Item(4).SubItems(2).Text = "0"
            ListView1.Items.Item(4).SubItems(3).Text = "0"
        End If
        '销售订单
        ListView1.Items.Item(5).SubItems(0).Text = "销售订单"
        ListView1.Items.Item(5).SubItems(1).Text = "收入"
        If OperatData.GetUniqueValue("Select Count(*) from 销售订单") > 0 Then
            ' Appending an empty string turns the result into text before it is assigned.
            ListView1.Items.Item(5).SubItems(2).Text = OperatData.GetUniqueValue("select sum(总额) from 销售订单 ") & ""
            ListView1.Items.Item(5).SubItems(3).Text = OperatData.GetUniqueValue("select sum(已收) from 销售订单 ")
        Else
            ListView1.Items.Item(5).SubItems(2).Text = "0"
            ListView1.Items.Item(5).SubItems(3).Text = "0"
        End If

        '向数据库插入
        OperatData.DeleteRecords("Delete * from 财务统计")
        For i As Integer = 0 To ListView1.Items.Count - 1

            ' Columns are filled out of cell order: 项目用途 from cell 0, 金额 from cell 2, 类型 from cell
            ' 1 and 交易 from cell 3. Only the two text cells are quoted, so cells 2 and 3 must hold
            ' numeric text; for the example above the values become ('采购配件',150,'付出',paid sum).
            OperatData.InsertRecords("Insert into 财务统计 (项目用途,金额,类型,交易) Values ( '" & ListView1.Items.Item(i).SubItems(0).Text & "'," & _
                                     ListView1.Items.Item(i).SubItems(2).Text & ",'" & _
                                         ListView1.Items.Item(i).SubItems(1).Text & "'," & _
                                         ListView1.Items.Item(i).SubItems(3).Text & ")")

        Next
        ' Turning the timer off makes each enable produce one refresh rather than re-querying
        ' every interval.
        Timer1.Enabled = False

    End Sub

   
    ''' <summary>
    ''' Each click creates and shows a separate PrintMoneyCount window.
    ''' </summary>
    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Dim Pmc As New PrintMoneyCount
        Pmc.Show()
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Refresh only re-arms the timer; the recompute happens on its next tick.
        Timer1.Enabled = True
    End Sub
End Class
