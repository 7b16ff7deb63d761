''' <summary>
''' Lists sales-return records from the Access database in ListView1 and lets the user add, edit,
''' delete, audit, find and print them. FillData shows only rows whose 状态 is '未审', and 显示所有 shows
''' every row. Clicking a row, or moving to it by key, loads its header into the detail controls.
''' Editing fills a fresh BackSaleEdit with the header and its material lines, deleting is refused
''' once the status is '已审', and auditing sets that status. Any reload that goes through Timer1 runs
''' FillData once on the next tick. On Load and Activated the form registers its menu items, timer
''' and list view with MainFrm's tool slots, and it clears them when it closes.
''' </summary>
Public Class BackSale
    ''' <summary>
    ''' Shared helper that the click, edit, delete and audit handlers use for readers, single
    ''' values, deletes and updates, all on Access.Connection.Connect.
    ''' </summary>
    Private OperatData As New Wuming.Operation(Access.Connection.Connect)
    Public Sub FillData()
        ' Only pending ('未审') records are listed here; the 显示所有 handler runs the same query
        ' without the status filter.
        Dim sqlstring As String = "select 单号,客户编号,客户名称,退货员 ,总额,已付,日期,状态,说明 from 销售退货记录 Where 状态='未审'"
        Try
            ' A failure anywhere in the fill or the row building lands in the single Catch, shows
            ' the same message and leaves the list cleared or partly filled.
            Dim da As New OleDb.OleDbDataAdapter(sqlstring, Access.Connection.Connect)
            Dim ds As New DataSet
            da.Fill(ds)
            ListView1.Items.Clear()
            Dim lstitem As ListViewItem
            Dim index As Integer = 0
            Dim index2 As Integer
            Dim k As String
            ' Column 0 (单号) becomes the item text and the remaining columns become subitems in
            ' SELECT order, so the ListView's columns must follow that order; the row index
            ' doubles as the image index.
            For index = 0 To ds.Tables(0).Rows.Count - 1
                k = Trim(ds.Tables(0).Rows(index).Item(0)) '注意:由 DATAROW 取值, 索引值不能超出范围
                lstitem = New ListViewItem(k, index)
                For index2 = 1 To ds.Tables(0).Columns.Count - 1
                    ' A non-string column whose text is numeric goes through Double and back to
                    ' text, so a stored 总额 of 12.50 shows as "12.5". String columns keep their
                    ' text as is, so "007" stays "007".
                    If ds.Tables(0).Columns(index2).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(ds.Tables(0).Rows(index).Item(index2) & "")) Then
                        lstitem.SubItems.Add(CType(ds.Tables(0).Rows(index).Item(index2) & "", Double))
                    Else
                        lstitem.SubItems.Add(Trim(ds.Tables(0).Rows(index).Item(index2) & ""))
                    End If
                Next
                Me.ListView1.Items.AddRange(New ListViewItem() {lstitem}) '也可以这样
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer switches itself off before reloading, so each time it is enabled FillData runs
        ' once. The refresh, delete and audit handlers reload the list by enabling it.
        Timer1.Enabled = False
        FillData()
    End Sub

    ''' <summary>
    ''' Activation registers this form's menu items again, so MainFrm's toolbar acts on whichever
    ''' child form was activated last.
    ''' </summary>
    Private Sub BackSale_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '设置工具菜单
        MainFrm.ToolMenuAdd = 添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = 修改EToolStripMenuItem
        MainFrm.ToolMenuDel = 删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = 详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = 打印PToolStripMenuItem
        MainFrm.ToolMenuFind = 查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = 刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Timer1
        MainFrm.ToolMenuListView = ListView1
        ' Delete and Edit stay disabled until a row is selected; ListView1_MouseUp turns them on.
        MainFrm.ToolAdd.Enabled = True
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = True
        MainFrm.ToolPrint.Enabled = True
    End Sub
    ''' <summary>
    ''' After closing, MainFrm holds no references to this form's menu items, timer or list view,
    ''' and its tool buttons are disabled.
    ''' </summary>
    Private Sub BackSale_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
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
    Private Sub BackSale_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim i, totalWidth As Integer : i = 0 : totalWidth = 0
        ' Adds up the widths of every column except the last, and the last column takes the
        ' remaining width less 20 pixels. For example, a 600-wide list whose other columns total
        ' 450 gives the last column 130.
        For i = 0 To ListView1.Columns.Count - 2
            totalWidth += ListView1.Columns(i).Width
        Next
        ListView1.Columns(ListView1.Columns.Count - 1).Width = ListView1.Width - totalWidth - 20
    End Sub


    ''' <summary>
    ''' Does the same registration as Activated for the first showing.
    ''' </summary>
    Private Sub BackSale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '设置工具菜单
        MainFrm.ToolMenuAdd = 添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = 修改EToolStripMenuItem
        MainFrm.ToolMenuDel = 删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = 详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = 打印PToolStripMenuItem
        MainFrm.ToolMenuFind = 查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = 刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Timer1
        MainFrm.ToolMenuListView = ListView1
        MainFrm.ToolAdd.Enabled = True
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = True
        MainFrm.ToolPrint.Enabled = True
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        ' The query is keyed on FocusedItem.Text (单号), with single quotes doubled for the SQL
        ' literal. Appending & "" turns DBNull values into empty strings in the detail controls.
        If ListView1.SelectedItems.Count >= 1 Then '当选中时进行操作
            Dim sqlstring As String = "select 单号,客户编号,客户名称,退货员 ,总额,已付,日期,说明 from 销售退货记录 Where 单号='" & Trim(Replace(ListView1.FocusedItem.Text, "'", "''") & "'") & ""
            Dim reader As OleDb.OleDbDataReader = OperatData.GetRecords(sqlstring)
            ' When no row matches, the detail controls keep whatever they showed before.
            If reader.Read Then
                OrderID.Text = reader.Item("单号") & ""
                CmbGuestID.Text = reader.Item("客户编号") & ""
                GuestName.Text = reader.Item("客户名称") & ""
                CmbDutyMan.Text = reader.Item("退货员") & ""
                AllCount.Text = reader.Item("总额") & ""
                AlreadyGet.Text = reader.Item("已付") & ""
                DTHappen.Text = reader.Item("日期") & ""
                Explain.Text = reader.Item("说明") & ""
            End If
            reader.Close()
        End If
    End Sub
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' Context menu items are switched by position (1, 2 and 4), so reordering
        ' ContextMenuStrip1 changes which commands follow the selection.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                ContextMenuStrip1.Items(1).Enabled = True
                ContextMenuStrip1.Items(2).Enabled = True
                ContextMenuStrip1.Items(4).Enabled = True
            Else
                ContextMenuStrip1.Items(1).Enabled = False
                ContextMenuStrip1.Items(2).Enabled = False
                ContextMenuStrip1.Items(4).Enabled = False
            End If
        End If
        ' The toolbar's Delete and Edit follow the selection after a release of any mouse button,
        ' not only the right one.
        If ListView1.SelectedItems.Count > 0 Then
            MainFrm.ToolDel.Enabled = True
            MainFrm.ToolEdit.Enabled = True
        Else
            MainFrm.ToolDel.Enabled = False
            MainFrm.ToolEdit.Enabled = False
        End If
    End Sub

    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        ' The previous BackSaleTargetForm instance is disposed and replaced, so each add starts
        ' from a fresh BackSaleEdit, shown modally with this form as owner.
        BackSaleTargetForm.Dispose()
        BackSaleTargetForm = New BackSaleEdit
        BackSaleTargetForm.ShowDialog(Me)
    End Sub

    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click
        Dim frmfind As New BackSaleFind
        frmfind.ShowDialog()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        ' A double-click runs whatever handler is attached to context menu item 1, after enabling
        ' it.
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Items(1).Enabled = True
            ContextMenuStrip1.Items(1).PerformClick()
        End If
    End Sub


    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Dim frmprint As New PrintBackSaleCondition
        frmprint.ShowDialog(Me)
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' The refresh is left to Timer1, whose next tick disables it and calls FillData.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills a new BackSaleEdit for an existing record. IsAddRecord = False and KeyString = the
    ''' original 单号 tell that form it is editing rather than adding.
    ''' </summary>
    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        BackSaleTargetForm.Dispose()
        BackSaleTargetForm = New BackSaleEdit
        Dim sqlstring As String = "select 单号,客户编号,客户名称,退货员 ,总额,已付,日期,说明 from 销售退货记录 Where 单号='" & Trim(Replace(ListView1.FocusedItem.Text, "'", "''") & "'") & ""
        Dim reader As OleDb.OleDbDataReader = OperatData.GetRecords(sqlstring)
        If reader.Read Then
            ' The value is added to the combo's Items before Text is set, so the combo can show it
            ' even if its list would not otherwise contain it.
            BackSaleTargetForm.OrderID.Items.Add(reader.Item("单号") & "")
            BackSaleTargetForm.OrderID.Text = reader.Item("单号") & ""
            BackSaleTargetForm.CmbGuestID.Text = reader.Item("客户编号") & ""
            BackSaleTargetForm.GuestName.Text = reader.Item("客户名称") & ""
            BackSaleTargetForm.CmbDutyMan.Items.Add(reader.Item("退货员") & "")
            BackSaleTargetForm.CmbDutyMan.Text = reader.Item("退货员") & ""
            BackSaleTargetForm.AllCount.Text = reader.Item("总额") & ""
            BackSaleTargetForm.AlreadyGet.Text = reader.Item("已付") & ""
            BackSaleTargetForm.DTHappen.Text = reader.Item("日期") & ""
            BackSaleTargetForm.Explain.Text = reader.Item("说明") & ""
            BackSaleTargetForm.IsAddRecord = False
            BackSaleTargetForm.KeyString = reader.Item("单号") & ""
        End If
        reader.Close()
        ' The material lines are looked up by the OrderID text just set. If no header row was
        ' read, that text is blank and the lines list stays empty.
        Dim sqlstring2 As String = "select 材料编号,材料名称,数量,单价,金额 from 销售退货记录材料 Where 单号='" & Replace(BackSaleTargetForm.OrderID.Text, "'", "''") & "'"
        Try
            Dim da As New OleDb.OleDbDataAdapter(sqlstring2, Access.Connection.Connect)
            Dim ds As New DataSet
            da.Fill(ds)
            BackSaleTargetForm.ListView1.Items.Clear()
            Dim lstitem As ListViewItem
            Dim index As Integer = 0
            Dim index2 As Integer
            Dim k As String
            For index = 0 To ds.Tables(0).Rows.Count - 1
                k = Trim(ds.Tables(0).Rows(index).Item(0)) '注意:由 DATAROW 取值, 索引值不能超出范围
                lstitem = New ListViewItem(k, index)
                For index2 = 1 To ds.Tables(0).Columns.Count - 1
                    ' Uses the same numeric-to-Double display rule as FillData.
                    If ds.Tables(0).Columns(index2).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(ds.Tables(0).Rows(index).Item(index2) & "")) Then
                        lstitem.SubItems.Add(CType(ds.Tables(0).Rows(index).Item(index2) & "", Double))
                    Else
                        lstitem.SubItems.Add(Trim(ds.Tables(0).Rows(index).Item(index2) & ""))
                    End If
                Next
                BackSaleTargetForm.ListView1.Items.AddRange(New ListViewItem() {lstitem}) '也可以这样
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
        ' The edit form opens modally with no owner argument.
        BackSaleTargetForm.ShowDialog()
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        ' The status is read from the database rather than from the list, so an audit made since
        ' the last refresh still blocks the delete.
        Dim State As String = Trim(OperatData.GetUniqueValue("Select 状态 " & "From 销售退货记录 Where 单号='" & Replace(ListView1.FocusedItem.Text, "'", "''") & "'"))
        If State = "已审" Then
            MsgBox("该记录已审核，无法删除！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim selection As MsgBoxResult '删除选择的记录
        selection = MsgBox("确认要删除这条记录吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "删除")
        If selection = MsgBoxResult.Yes Then
            '销售记录表

            Dim strgoodID As String = Trim(ListView1.FocusedItem.Text & "")
            ' The material lines are deleted first whatever happens next. Only the row count from
            ' the header delete decides between success and the error message.
            OperatData.DeleteRecords("delete * from  销售退货记录材料 where 单号='" & Replace(strgoodID, "'", "''") & "'")
            If OperatData.DeleteRecords("delete * from 销售退货记录 where 单号='" & Replace(strgoodID, "'", "''") & "'") > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                ' After success the toolbar buttons are reset and Timer1 reloads the pending list.
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub

    Private Sub 审核CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 审核CToolStripMenuItem.Click
        Dim State As String = Trim(OperatData.GetUniqueValue("Select 状态 " & "From 销售退货记录 Where 单号='" & Replace(ListView1.FocusedItem.Text, "'", "''") & "'"))
        ' Only the exact text '已审' counts as audited; any other value, including an empty one,
        ' lets the audit go ahead.
        If State = "已审" Then
            MsgBox("该记录已审核！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim selection As MsgBoxResult = MsgBox("审核后的信息将无法修改，您是否审核该记录并确认无误！", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示")
        If selection = MsgBoxResult.Yes Then

            If OperatData.UpdateRecords("Update 销售退货记录 Set 状态='已审' " & "Where 单号='" & Replace(ListView1.FocusedItem.Text, "'", "''") & "'") > 0 Then
                ' MainFrm.ToolMenuReFresh is this form's 刷新 item (set in Load and Activated), so
                ' the click enables Timer1 and the list reloads.
                MainFrm.ToolMenuReFresh.PerformClick()
                Dim mymsg As New MsgBoxStyle
                ' mymsg.Information reaches the enum member through an instance, so it is the same
                ' value as MsgBoxStyle.Information.
                MsgBox("审核信息成功！", mymsg.Information, "提示")
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If

        End If
    End Sub

    Private Sub 显示所有AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示所有AToolStripMenuItem.Click
        ' This fills the list the same way as FillData but includes audited records; a later
        ' refresh through Timer1 goes back to the pending-only list.
        Dim sqlstring As String = "select 单号,客户编号,客户名称,退货员 ,总额,已付,日期,状态,说明 from 销售退货记录 "
        Try
            Dim da As New OleDb.OleDbDataAdapter(sqlstring, Access.Connection.Connect)
            Dim ds As New DataSet
            da.Fill(ds)
            ListView1.Items.Clear()
            Dim lstitem As ListViewItem
            Dim index As Integer = 0
            Dim index2 As Integer
            Dim k As String
            For index = 0 To ds.Tables(0).Rows.Count - 1
                k = Trim(ds.Tables(0).Rows(index).Item(0)) '注意:由 DATAROW 取值, 索引值不能超出范围
                lstitem = New ListViewItem(k, index)
                For index2 = 1 To ds.Tables(0).Columns.Count - 1
                    If ds.Tables(0).Columns(index2).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(ds.Tables(0).Rows(index).Item(index2) & "")) Then
                        lstitem.SubItems.Add(CType(ds.Tables(0).Rows(index).Item(index2) & "", Double))
                    Else
                        lstitem.SubItems.Add(Trim(ds.Tables(0).Rows(index).Item(index2) & ""))
                    End If
                Next
                Me.ListView1.Items.AddRange(New ListViewItem() {lstitem}) '也可以这样
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub ListView1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        ' Keyboard navigation reloads the detail controls for the newly focused item through the
        ' click handler.
        ListView1_Click(sender, e)
    End Sub
End Class
