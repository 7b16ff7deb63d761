' Lists sales orders from 销售记录 in ListView1 and shows the clicked order's header in the detail
' controls on this form. Refreshing is deferred: the refresh menu, delete and approve only enable
' Timer1, and its tick turns itself off and calls FillData, so each request reloads the list once.
' While the form is loaded or active it hands its menu items, Timer1 and ListView1 to MainFrm so
' the main toolbar acts on this form, and FormClosed clears those references. Adding and editing
' go through SaleTargetForm, which is rebuilt as a new SaleEdit before each use.
Imports System.Data.OleDb
Public Class Sale

    ''' <summary>
    ''' Shared helper for the single-record queries, deletes and updates below; its return values
    ''' are read only as a reader, a single value or a count.
    ''' </summary>
    Private OperatData As New Wuming.Operation(Connection.Connect)
    ''' <summary>
    ''' Rebuilds ListView1 with the orders whose 状态 is '未审', one item per row with the order number
    ''' as item text and the remaining columns as subitems in query order. Any failure in the query
    ''' or the loop shows one message box and leaves the list as far as it was filled.
    ''' </summary>
    Public Sub FillData()
        Dim SQLString As String
        SQLString = "select 单号,客户编号,客户名称,业务员 ,总额,已收,日期,状态,说明 from 销售记录 Where 状态='未审'"
        Try
            Dim ad As New OleDbDataAdapter(SQLString, Connection.Connect)
            Dim ds As New DataSet
            ad.Fill(ds)
            ListView1.Items.Clear()
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Dim Key As String
                ' Columns after the first are turned into text with & "", so a DBNull in them
                ' becomes an empty subitem.
                Key = Trim(ds.Tables(0).Rows(i).Item(0))
                Dim LX As ListViewItem
                ' The second argument is the image index, so row 0 gets image 0, row 1 gets image
                ' 1, and so on.
                LX = New ListViewItem(Key, i)
                For k = 1 To ds.Tables(0).Columns.Count - 1
                    ' Numeric values keep their text as is while all other values are trimmed; for
                    ' example "12.5" is added unchanged and " Lee " becomes "Lee".
                    If IsNumeric(Trim(ds.Tables(0).Rows(i).Item(k) & "")) Then
                        LX.SubItems.Add(ds.Tables(0).Rows(i).Item(k) & "")
                    Else
                        LX.SubItems.Add(Trim(ds.Tables(0).Rows(i).Item(k) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {LX})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling first makes the timer one-shot, so a refresh request reloads the list once
        ' instead of on every interval.
        Timer1.Enabled = False
        Call FillData()
    End Sub

    ''' <summary>
    ''' Repeats the Load registration each time this form is activated, so MainFrm's shared toolbar
    ''' is pointed back at this form's menu items, timer and list after another form has taken them
    ''' over.
    ''' </summary>
    Private Sub Sale_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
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
        ' Delete and edit start disabled until ListView1_MouseUp sees a selection.
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = True
        MainFrm.ToolPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears every reference handed to MainFrm and disables its toolbar buttons, so they no longer
    ''' act on this closed form.
    ''' </summary>
    Private Sub Sale_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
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
    ''' Stretches the last column to fill the list: with a list 800 wide and the other columns
    ''' adding up to 600, the last column becomes 800 - 600 - 20 = 180.
    ''' </summary>
    Private Sub Sale_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim i As Integer = 0
        Dim SumWidth As Integer = 0
        For i = 0 To ListView1.Columns.Count - 2
            SumWidth = SumWidth + ListView1.Columns(i).Width
        Next
        ListView1.Columns(ListView1.Columns.Count - 1).Width = ListView1.Width - SumWidth - 20
    End Sub

    Private Sub Sale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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

    ''' <summary>
    ''' Reads the focused order from 销售记录 and fills the detail controls on this form; nothing
    ''' changes if no item is selected or no row matches.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Dim sqlstring As String
        If ListView1.SelectedItems.Count >= 1 Then
            ' Single quotes in the key are doubled before being put into the SQL literal, so O'B
            ' is sent as 'O''B'.
            sqlstring = "select 单号,客户编号,客户名称,业务员 ,总额,已收,日期,说明 from 销售记录 Where 单号='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
            Dim rs As OleDbDataReader = OperatData.GetRecords(sqlstring)
            If rs.Read Then
                OrderID.Text = rs("单号") & ""
                ' A value is added to the combo first if it is not already there, so setting Text
                ' shows it and repeated clicks add no duplicates.
                If Not CmbGuestID.Items.Contains(rs("客户编号") & "") Then CmbGuestID.Items.Add(rs("客户编号") & "")
                CmbGuestID.Text = rs("客户编号") & ""
                GuestName.Text = rs("客户名称") & ""
                If Not CmbDutyMan.Items.Contains(rs("业务员") & "") Then CmbDutyMan.Items.Add(rs("业务员") & "")
                CmbDutyMan.Text = rs("业务员") & ""
                AllCount.Text = rs("总额") & ""
                AlreadyGet.Text = rs("已收") & ""
                DTHappen.Text = rs("日期") & ""
                Explain.Text = rs("说明") & ""
            End If
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' A right-click sets context menu items 1, 2, 4 and 8 according to whether a row is selected;
    ''' any mouse-up does the same for MainFrm's delete and edit buttons.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                Me.ContextMenuStrip1.Items.Item(1).Enabled = True
                Me.ContextMenuStrip1.Items.Item(2).Enabled = True
                Me.ContextMenuStrip1.Items.Item(4).Enabled = True
                Me.ContextMenuStrip1.Items.Item(8).Enabled = True
            Else
                Me.ContextMenuStrip1.Items.Item(1).Enabled = False
                Me.ContextMenuStrip1.Items.Item(2).Enabled = False
                Me.ContextMenuStrip1.Items.Item(4).Enabled = False
                Me.ContextMenuStrip1.Items.Item(8).Enabled = False
            End If
        End If
        If ListView1.SelectedItems.Count > 0 Then
            MainFrm.ToolDel.Enabled = True
            MainFrm.ToolEdit.Enabled = True
        Else
            MainFrm.ToolDel.Enabled = False
            MainFrm.ToolEdit.Enabled = False
        End If
    End Sub
    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        ' The previous SaleEdit instance is disposed and replaced, so each add starts from a fresh
        ' form whose order number is "S-" followed by GetTempID().
        SaleTargetForm.Dispose()
        SaleTargetForm = New SaleEdit
        SaleTargetForm.OrderID.Text = "S-" & GetTempID()
        SaleTargetForm.ShowDialog(Me)
    End Sub

    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click
        Dim SaleFrom As New SaleFind
        SaleFrom.ShowDialog()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A double-click on a selected row enables context menu item 1 and runs its click, as if that
    ''' item had been chosen.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            Me.ContextMenuStrip1.Items.Item(1).Enabled = True
            Me.ContextMenuStrip1.Items.Item(1).PerformClick()
        End If
    End Sub
    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Dim frm As New PrintSaleCondition
        frm.ShowDialog()
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Only arms the timer; the list is rebuilt on the next Timer1 tick.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Prepares a new SaleEdit for the focused order: the header fields come from 销售记录, IsAddRecord
    ''' is set to False and KeyString keeps the order number, then the material lines come from
    ''' 销售记录材料 before the form is shown modally.
    ''' </summary>
    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        Dim sqlstring, strkey As String
        SaleTargetForm.Dispose()
        SaleTargetForm = New SaleEdit
        sqlstring = "select 单号,客户编号,客户名称,业务员 ,总额,已收,日期,说明 from 销售记录 Where 单号='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Dim rs As OleDbDataReader = OperatData.GetRecords(sqlstring)
        If rs.Read Then
            SaleTargetForm.OrderID.Text = rs("单号") & ""
            SaleTargetForm.CmbGuestID.Items.Add(rs("客户编号") & "")
            SaleTargetForm.CmbGuestID.Text = rs("客户编号") & ""
            SaleTargetForm.GuestName.Text = rs("客户名称") & ""
            SaleTargetForm.CmbDutyMan.Items.Add(rs("业务员") & "")
            SaleTargetForm.CmbDutyMan.Text = rs("业务员") & ""
            SaleTargetForm.AllCount.Text = rs("总额") & ""
            SaleTargetForm.AlreadyGet.Text = rs("已收") & ""
            SaleTargetForm.DTHappen.Text = rs("日期") & ""
            SaleTargetForm.Explain.Text = rs("说明") & ""
            SaleTargetForm.IsAddRecord = False
            SaleTargetForm.KeyString = rs("单号") & ""
        End If
        rs.Close()
        ' The material query uses the order number just copied into SaleTargetForm.OrderID, with
        ' quotes doubled the same way as for the header.
        strkey = "select 材料编号,材料名称,数量,单价,金额 from 销售记录材料 Where 单号='" & Replace(SaleTargetForm.OrderID.Text & "", "'", "''") & "'"
        Try
            Dim ad As New OleDbDataAdapter(strkey, Connection.Connect)
            Dim ds As New DataSet
            ad.Fill(ds)
            SaleTargetForm.ListView1.Items.Clear()
            ' Fills the edit form's list with the same conversion rules as FillData, with material
            ' number as item text and name, quantity, unit price and amount as subitems.
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Dim Key As String
                Key = Trim(ds.Tables(0).Rows(i).Item(0))
                Dim LX As ListViewItem
                LX = New ListViewItem(Key, i)
                For k = 1 To ds.Tables(0).Columns.Count - 1
                    If IsNumeric(Trim(ds.Tables(0).Rows(i).Item(k) & "")) Then
                        LX.SubItems.Add(ds.Tables(0).Rows(i).Item(k) & "")
                    Else
                        LX.SubItems.Add(Trim(ds.Tables(0).Rows(i).Item(k) & ""))
                    End If
                Next
                SaleTargetForm.ListView1.Items.AddRange(New ListViewItem() {LX})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
        SaleTargetForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Deletion is refused when the order's 状态 is '已审'; otherwise, after confirmation, the order's
    ''' rows in 销售记录材料 are deleted first, then the order itself.
    ''' </summary>
    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim temp As String
        Dim result As Double
        If Trim(OperatData.GetUniqueValue("Select 状态 From 销售记录 Where 单号='" & Replace(ListView1.FocusedItem.Text, "'", "''") & "'")) = "已审" Then
            MsgBox("该记录已审核，无法删除！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "删除") = MsgBoxResult.Yes Then
            temp = Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''")
            Call OperatData.DeleteRecords("delete * from  销售记录材料 where 单号='" & temp & "'")
            ' Only the count from the 销售记录 delete decides success; a count above zero disables
            ' delete and edit and schedules a reload through Timer1.
            result = OperatData.DeleteRecords("delete * from 销售记录 where 单号='" & temp & "'")
            If result > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets 状态 to '已审' for the focused order after confirmation, and does nothing more if it
    ''' already has that status.
    ''' </summary>
    Private Sub 审核CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 审核CToolStripMenuItem.Click
        Dim result As Double
        If Trim(OperatData.GetUniqueValue("Select 状态 From 销售记录 Where 单号='" & Replace(ListView1.FocusedItem.Text, "'", "''") & "'")) = "已审" Then
            MsgBox("该记录已审核！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("审核后的信息将无法修改，您是否审核该记录并确认无误！", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            result = OperatData.UpdateRecords("Update 销售记录 Set 状态='已审' Where 单号='" & Replace(ListView1.FocusedItem.Text, "'", "''") & "'")
            If result > 0 Then
                ' MainFrm.ToolMenuReFresh is this form's refresh item while the form is active, so
                ' this click enables Timer1 and the list is reloaded on the next tick.
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("审核信息成功！", MsgBoxStyle.Information, "提示")
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same loading as FillData but without the status filter, so orders of every status are listed
    ''' until the next refresh goes back to the '未审' ones.
    ''' </summary>
    Private Sub 显示所有AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示所有AToolStripMenuItem.Click
        Dim SQLString As String
        SQLString = "select 单号,客户编号,客户名称,业务员 ,总额,已收,日期,状态,说明 from 销售记录 "
        Try
            Dim ad As New OleDbDataAdapter(SQLString, Connection.Connect)
            Dim ds As New DataSet
            ad.Fill(ds)
            ListView1.Items.Clear()
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Dim Key As String
                Key = Trim(ds.Tables(0).Rows(i).Item(0))
                Dim LX As ListViewItem
                LX = New ListViewItem(Key, i)
                For k = 1 To ds.Tables(0).Columns.Count - 1
                    If IsNumeric(Trim(ds.Tables(0).Rows(i).Item(k) & "")) Then
                        LX.SubItems.Add(ds.Tables(0).Rows(i).Item(k) & "")
                    Else
                        LX.SubItems.Add(Trim(ds.Tables(0).Rows(i).Item(k) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {LX})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try

    End Sub

    ''' <summary>
    ''' Keyboard navigation in the list reuses the click handler, so the detail controls follow the
    ''' focused row.
    ''' </summary>
    Private Sub ListView1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        ListView1_Click(sender, e)
    End Sub
End Class
