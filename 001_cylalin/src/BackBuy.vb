''' <summary>
''' Lists purchase-return records that await approval and acts on the focused row: it can delete or
''' approve the row, show its details, or open the edit, find and print dialogs. FillData and the
''' show-all item fill ListView1 from 采购退货记录. Timer1 carries the reload requests that delete,
''' approve and the refresh item make. On Load and Activated the form hands its menu items, timer
''' and list to MainFrm, so MainFrm's toolbar drives this form's handlers. Add and edit both replace
''' the shared Access.BackBuyTargetForm with a new BackBuyEdit before showing it modally, and edit
''' first fills it from the header row and its detail rows.
''' </summary>
Public Class BackBuy
    ''' <summary>
    ''' Helper over the shared Access connection that delete, approve, edit and the click handler
    ''' run their SQL through. Results from DeleteRecords and UpdateRecords count as success only
    ''' when they are greater than zero.
    ''' </summary>
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)

    Public Sub FillData()
        ' Only rows still in state 未审 are selected, so approved rows leave the list on the next
        ' refresh. The column order here sets the ListView column order, and 单号 becomes the item
        ' text that delete, approve and edit later read back as the key.
        Dim SqlStr As String = "select 单号,供应商编号,供应商名称,退货员 ,总额,已收,日期,状态,说明 from 采购退货记录 Where 状态='未审'"
        Try
            Dim myAdapter As New OleDb.OleDbDataAdapter(SqlStr, Access.Connection.Connect)
            Dim myDataSet As New DataSet
            myAdapter.Fill(myDataSet)
            ListView1.Items.Clear()
            For i As Integer = 0 To myDataSet.Tables(0).Rows.Count - 1
                Dim strID As String = Trim(myDataSet.Tables(0).Rows(i).Item(0))
                Dim myListIterm As New ListViewItem(strID, i)
                For j As Integer = 1 To myDataSet.Tables(0).Columns.Count - 1
                    ' Non-string columns holding a number pass through CDbl and back to text, so a
                    ' stored 12.50 shows as 12.5. A DBNull becomes "" after & "", fails IsNumeric
                    ' and lands in the text branch as an empty cell.
                    If myDataSet.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(myDataSet.Tables(0).Rows(i).Item(j) & "")) Then
                        myListIterm.SubItems.Add(CDbl(myDataSet.Tables(0).Rows(i).Item(j) & ""))
                    Else
                        myListIterm.SubItems.Add(Trim(myDataSet.Tables(0).Rows(i).Item(j) & ""))
                    End If
                Next
                Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {myListIterm})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Timer1 is used as a deferred refresh. It starts enabled, switches itself off and reloads
    ''' once. Anything that wants a reload sets Enabled = True, as the refresh item, delete
    ''' and approve do.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Switched off before loading, so each request gives exactly one reload instead of one per
        ' interval.
        Timer1.Enabled = False
        FillData()
    End Sub

    Private Sub BackBuy_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Registered again on every activation so MainFrm's toolbar targets this form whenever it
        ' regains focus. Delete and edit start disabled until a row is selected.
        My.Forms.MainFrm.ToolMenuAdd = 添加AToolStripMenuItem
        My.Forms.MainFrm.ToolMenuEdit = 修改EToolStripMenuItem
        My.Forms.MainFrm.ToolMenuDel = 删除DToolStripMenuItem
        My.Forms.MainFrm.ToolMenuDetailed = 详细XToolStripMenuItem
        My.Forms.MainFrm.ToolMenuPrint = 打印PToolStripMenuItem
        My.Forms.MainFrm.ToolMenuFind = 查找FToolStripMenuItem
        My.Forms.MainFrm.ToolMenuReFresh = 刷新RToolStripMenuItem
        My.Forms.MainFrm.ToolMenuTimer = Timer1
        My.Forms.MainFrm.ToolMenuListView = ListView1
        My.Forms.MainFrm.ToolAdd.Enabled = True
        My.Forms.MainFrm.ToolDel.Enabled = False
        My.Forms.MainFrm.ToolEdit.Enabled = False
        My.Forms.MainFrm.ToolFind.Enabled = True
        My.Forms.MainFrm.ToolPrint.Enabled = True
    End Sub

    Private Sub BackBuy_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '调整列表框最后一列的宽度
        Dim WW As Integer = 0
        ' Sums every column except the last. With a single column the loop does not run and WW
        ' stays 0.
        For i As Integer = 0 To ListView1.Columns.Count - 2
            WW += ListView1.Columns(i).Width
        Next
        ' Example: a list 800 wide whose other columns total 600 gets a last column of 800 - 600 -
        ' 20 = 180.
        ListView1.Columns(ListView1.Columns.Count - 1).Width = ListView1.Width - WW - 20
    End Sub

    Private Sub BackBuy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Same wiring as Activated, so the toolbar already points here when the form first loads.
        My.Forms.MainFrm.ToolMenuAdd = 添加AToolStripMenuItem
        My.Forms.MainFrm.ToolMenuEdit = 修改EToolStripMenuItem
        My.Forms.MainFrm.ToolMenuDel = 删除DToolStripMenuItem
        My.Forms.MainFrm.ToolMenuDetailed = 详细XToolStripMenuItem
        My.Forms.MainFrm.ToolMenuPrint = 打印PToolStripMenuItem
        My.Forms.MainFrm.ToolMenuFind = 查找FToolStripMenuItem
        My.Forms.MainFrm.ToolMenuReFresh = 刷新RToolStripMenuItem
        My.Forms.MainFrm.ToolMenuTimer = Timer1
        My.Forms.MainFrm.ToolMenuListView = ListView1
        My.Forms.MainFrm.ToolAdd.Enabled = True
        My.Forms.MainFrm.ToolDel.Enabled = False
        My.Forms.MainFrm.ToolEdit.Enabled = False
        My.Forms.MainFrm.ToolFind.Enabled = True
        My.Forms.MainFrm.ToolPrint.Enabled = True
    End Sub

    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        ' The previous dialog is disposed before it is replaced, so Access.BackBuyTargetForm must
        ' already hold an instance. The new form's IsAddRecord and KeyString are left at their
        ' defaults, unlike the edit path.
        Access.BackBuyTargetForm.Dispose()
        Access.BackBuyTargetForm = New BackBuyEdit
        Access.BackBuyTargetForm.ShowDialog(Me)
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Only arms the timer. FillData runs on its next tick.
        Timer1.Enabled = True
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim StrSql As String
        ' Approved records cannot be deleted. Single quotes in the order number are doubled so the
        ' SQL string literal stays intact.
        If Trim(OperatData.GetUniqueValue("Select 状态 From 采购退货记录 Where 单号='" & Replace(ListView1.FocusedItem.Text, "'", "''") & "'")) = "已审" Then
            MsgBox("该记录已审核，无法删除！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "删除") = MsgBoxResult.Yes Then
            StrSql = Trim(ListView1.FocusedItem.Text & "")
            ' Line items are removed first and their count is ignored. Only the header delete
            ' below decides whether the delete succeeded.
            OperatData.DeleteRecords("delete * from  采购退货配件材料 where 单号='" & Replace(StrSql, "'", "''") & "'")
            If OperatData.DeleteRecords("delete * from 采购退货记录 where 单号='" & Replace(StrSql, "'", "''") & "'") > 0 Then
                ' The deleted row was the selection, so the toolbar's delete and edit are disabled
                ' and a reload is queued.
                My.Forms.MainFrm.ToolDel.Enabled = False
                My.Forms.MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click
        Dim findform As New BackBuyFind
        findform.ShowDialog()
    End Sub

    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        Access.BackBuyTargetForm.Dispose()
        Access.BackBuyTargetForm = New BackBuyEdit
        ' Same fields as the list query minus 状态, looked up by the focused row's order number.
        Dim SqlStr As String = "select 单号,供应商编号,供应商名称,退货员 ,总额,已收,日期,说明 from 采购退货记录 Where 单号='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Dim SqlStr1 As String
        Dim rr As OleDb.OleDbDataReader = OperatData.GetRecords(SqlStr)
        If rr.Read Then
            Access.BackBuyTargetForm.OrderID.Items.Add(rr.Item("单号") & "")
            Access.BackBuyTargetForm.OrderID.Text = rr.Item("单号") & ""
            Access.BackBuyTargetForm.CmbProviderID.Text = rr.Item("供应商编号") & ""
            Access.BackBuyTargetForm.ProviderName.Text = rr.Item("供应商名称") & ""
            Access.BackBuyTargetForm.CmbDutyMan.Items.Add(rr.Item("退货员") & "")
            Access.BackBuyTargetForm.CmbDutyMan.Text = rr.Item("退货员") & ""
            Access.BackBuyTargetForm.AllCount.Text = rr.Item("总额") & ""
            Access.BackBuyTargetForm.AlreadyGet.Text = (rr.Item("已收") & "")
            Access.BackBuyTargetForm.DTHappen.Text = rr.Item("日期") & ""
            Access.BackBuyTargetForm.Explain.Text = rr.Item("说明") & ""
            ' Set from the loaded row so the dialog carries this record's 单号 as its key.
            Access.BackBuyTargetForm.IsAddRecord = False
            Access.BackBuyTargetForm.KeyString = rr.Item("单号") & ""
        Else
            ' With no matching header the reader is closed and the new dialog is never shown.
            rr.Close()
            Exit Sub
        End If
        ' Built before rr.Close because the reader's values cannot be read once it is closed.
        SqlStr1 = "select 配件编号,配件名称,数量,单价,总额 from 采购退货配件材料 Where 单号='" & Replace(rr.Item("单号") & "", "'", "''") & "'"
        rr.Close()
        Try
            Dim myAdapter As New OleDb.OleDbDataAdapter(SqlStr1, Access.Connection.Connect)
            Dim myDataSet As New DataSet
            myAdapter.Fill(myDataSet)
            ' Detail rows go into the dialog's own list, using the same numeric/text conversion as
            ' FillData.
            Access.BackBuyTargetForm.ListView1.Items.Clear()
            For i As Integer = 0 To myDataSet.Tables(0).Rows.Count - 1
                Dim strID As String = Trim(myDataSet.Tables(0).Rows(i).Item(0))
                Dim myListIterm As New ListViewItem(strID, i)
                For j As Integer = 1 To myDataSet.Tables(0).Columns.Count - 1
                    If myDataSet.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(myDataSet.Tables(0).Rows(i).Item(j) & "")) Then
                        myListIterm.SubItems.Add(CDbl(myDataSet.Tables(0).Rows(i).Item(j) & ""))
                    Else
                        myListIterm.SubItems.Add(Trim(myDataSet.Tables(0).Rows(i).Item(j) & ""))
                    End If
                Next
                Access.BackBuyTargetForm.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {myListIterm})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
            Exit Sub
        End Try
        ' Reached only when both header and details have loaded. A detail-load failure exits above
        ' without showing the dialog.
        Access.BackBuyTargetForm.ShowDialog(Me)
    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Dim SqlStr As String
        ' Fills this form's detail panel from the focused row. The reader is closed whether or not
        ' a row came back.
        If ListView1.SelectedItems.Count >= 1 Then
            SqlStr = "select 单号,供应商编号,供应商名称,退货员 ,总额,已收,日期,说明 from 采购退货记录 Where 单号='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
            Dim rr As OleDb.OleDbDataReader = OperatData.GetRecords(SqlStr)
            If rr.Read Then
                OrderID.Text = rr.Item("单号") & ""
                CmbProviderID.Text = rr.Item("供应商编号") & ""
                ProviderName.Text = rr.Item("供应商名称") & ""
                CmbDutyMan.Text = rr.Item("退货员") & ""
                AllCount.Text = rr.Item("总额") & ""
                AlreadyGet.Text = rr.Item("已收") & ""
                DTHappen.Text = rr.Item("日期") & ""
                Explain.Text = rr.Item("说明") & ""
            End If
            rr.Close()
        End If
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' On right-click, context items 1, 2, 4 and 8 are enabled only while a row is selected.
        ' The double-click handler relies on item 1.
        If e.Button = MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                ContextMenuStrip1.Items.Item(1).Enabled = True
                ContextMenuStrip1.Items.Item(2).Enabled = True
                ContextMenuStrip1.Items.Item(4).Enabled = True
                ContextMenuStrip1.Items.Item(8).Enabled = True
            Else
                ContextMenuStrip1.Items.Item(1).Enabled = False
                ContextMenuStrip1.Items.Item(2).Enabled = False
                ContextMenuStrip1.Items.Item(4).Enabled = False
                ContextMenuStrip1.Items.Item(8).Enabled = False
            End If
        End If
        ' Runs for any button, keeping the main toolbar's delete and edit in step with the
        ' selection.
        If ListView1.SelectedItems.Count > 0 Then
            My.Forms.MainFrm.ToolDel.Enabled = True
            My.Forms.MainFrm.ToolEdit.Enabled = True
        Else
            My.Forms.MainFrm.ToolDel.Enabled = False
            My.Forms.MainFrm.ToolEdit.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        ' Enables context item 1 and clicks it, so a double-click acts like choosing that menu
        ' entry.
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Items.Item(1).Enabled = True
            ContextMenuStrip1.Items.Item(1).PerformClick()
        End If
    End Sub

    Private Sub 审核CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 审核CToolStripMenuItem.Click
        ' Refuses to approve a record that is already 已审.
        If Trim(OperatData.GetUniqueValue("Select 状态 From 采购退货记录 Where 单号='" & Replace(ListView1.FocusedItem.Text, "'", "''") & "'")) = "已审" Then
            MsgBox("该记录已审核！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("审核后的信息将无法修改，您是否审核该记录并确认无误！", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' On success it clicks MainFrm.ToolMenuReFresh, which Load and Activated set to this
            ' form's refresh item. That arms Timer1, and the approved row drops out of the 未审
            ' list.
            If OperatData.UpdateRecords("Update 采购退货记录 Set 状态='已审' Where 单号='" & Replace(ListView1.FocusedItem.Text, "'", "''") & "'") > 0 Then
                My.Forms.MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("审核信息成功！", MsgBoxStyle.Information, "提示")
                My.Forms.MainFrm.ToolDel.Enabled = False
                My.Forms.MainFrm.ToolEdit.Enabled = False
            End If
        End If
    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        ' Shown modally with this form as owner.
        Dim PrintFind As New PrintBackBuyCondition
        PrintFind.ShowDialog(Me)
    End Sub

    Private Sub BackBuy_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub 显示所有AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示所有AToolStripMenuItem.Click
        ' No Where clause, so rows in every state appear. The next timer refresh returns to the 未审
        ' rows only.
        Dim SqlStr As String = "select 单号,供应商编号,供应商名称,退货员 ,总额,已收,日期,状态,说明 from 采购退货记录 "
        Try
            Dim myAdapter As New OleDb.OleDbDataAdapter(SqlStr, Access.Connection.Connect)
            Dim myDataSet As New DataSet
            myAdapter.Fill(myDataSet)
            ListView1.Items.Clear()
            For i As Integer = 0 To myDataSet.Tables(0).Rows.Count - 1
                Dim strID As String = Trim(myDataSet.Tables(0).Rows(i).Item(0))
                Dim myListIterm As New ListViewItem(strID, i)
                For j As Integer = 1 To myDataSet.Tables(0).Columns.Count - 1
                    If myDataSet.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(myDataSet.Tables(0).Rows(i).Item(j) & "")) Then
                        myListIterm.SubItems.Add(CDbl(myDataSet.Tables(0).Rows(i).Item(j) & ""))
                    Else
                        myListIterm.SubItems.Add(Trim(myDataSet.Tables(0).Rows(i).Item(j) & ""))
                    End If
                Next
                Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {myListIterm})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
            Exit Sub
        End Try
    End Sub

    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        ' Reuses the click handler so that moving the selection with the keyboard also updates the
        ' detail fields.
        Call ListView1_Click(sender, e)
    End Sub
End Class
