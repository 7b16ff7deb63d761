''' <summary>
''' Shows every row of the 车型 table in ListView1 and lets the user add, edit or delete rows through
''' dialogs and menu items. FillData reads the table; Timer1 triggers it, and the delete and refresh
''' handlers only enable the timer, so each reload happens on the next tick. The name in column 0 is
''' the key: edit and delete take it from the focused list item and put it into their WHERE clauses.
''' On load and on each activation the form hands its menu items, timer and list to MainFrm and sets
''' MainFrm's toolbar buttons. On close it clears those references and disables the buttons.
''' </summary>
Public Class CarType

    ''' <summary>
    ''' Used by the edit and delete handlers; FillData opens its own adapter on the same connection.
    ''' </summary>
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)

    '填充数据
    Sub FillData()
        Dim sqlString As String
        ' Column order matters: column 0 becomes the item text and the key for edit and delete,
        ' and every later column becomes a subitem.
        sqlString = "select 名称,说明 from 车型"
        Try
            Dim dbAdapter = New OleDb.OleDbDataAdapter(sqlString, Access.Connection.Connect)
            Dim myData As New DataSet
            dbAdapter.Fill(myData)

            '将查询到的数据列表显示出来
            ListView1.Items.Clear()
            Dim m, n As Integer
            For m = 0 To myData.Tables(0).Rows.Count - 1
                Dim temp As String
                temp = Trim(myData.Tables(0).Rows(m)(0))
                ' The second argument is an image index, so row m asks for image m of any attached
                ' image list.
                Dim mItem = New ListViewItem(temp, m)

                For n = 1 To myData.Tables(0).Columns.Count - 1
                    ' Number columns go through CDbl before display, so 1.50 shows as 1.5; text
                    ' such as "007" stays as written.
                    If myData.Tables(0).Columns(n).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(myData.Tables(0).Rows(m)(n) & "")) Then
                        mItem.SubItems.Add(CDbl(myData.Tables(0).Rows(m)(n) & ""))
                    Else
                        mItem.SubItems.Add(Trim(myData.Tables(0).Rows(m)(n) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {mItem})

            Next
        Catch CExit As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
            Exit Sub
        End Try
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is turned off before loading, so each enable causes exactly one reload.
        Timer1.Enabled = False
        FillData()
    End Sub

    ''' <summary>
    ''' Runs on every activation, not only on the first load, so MainFrm's references are set to
    ''' this form's items again each time it gets focus.
    ''' </summary>
    Private Sub CarType_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '关联工具栏菜单
        MainFrm.ToolMenuAdd = 添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = 修改EToolStripMenuItem
        MainFrm.ToolMenuDel = 删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = 详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = 打印PToolStripMenuItem
        MainFrm.ToolMenuFind = 查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = 刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Timer1
        MainFrm.ToolMenuListView = ListView1
        ' Only Add starts enabled; Delete and Edit wait until ListView1_MouseUp sees a selection.
        MainFrm.ToolAdd.Enabled = True
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = False
        MainFrm.ToolPrint.Enabled = False
    End Sub

    ''' <summary>
    ''' Clearing the references means MainFrm holds nothing from this form once it is closed.
    ''' </summary>
    Private Sub CarType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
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

    Private Sub CarType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '关联工具栏菜单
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
        MainFrm.ToolFind.Enabled = False
        MainFrm.ToolPrint.Enabled = False
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        ' Without a focused item there is no key to delete by, so the handler stops before asking.
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim sqlString As String
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "删除") = MsgBoxResult.Yes Then
            '从选择记录中获取关键字
            sqlString = Trim(ListView1.FocusedItem.Text & "")
            '执行删除操作
            If OperatData.DeleteRecords("delete * from 车型 where 名称='" + Replace(sqlString, "'", "''") + "'") > 0 Then
                ' The deleted row no longer exists, so Edit and Delete are turned off, and the
                ' timer reloads the list on its next tick.
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub

    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        '编辑车型信息
        Dim editFrm = New CarTypeEdit
        Dim sqlString As String
        ' Looks up the full record by the focused item's trimmed name, with quotes doubled as in
        ' delete.
        sqlString = "select 名称,说明  from 车型 Where 名称='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Dim dataReader = OperatData.GetRecords(sqlString)
        ' If no row matches, the dialog still opens, but without these fields or IsAddRecord set.
        If dataReader.Read() Then
            editFrm.TypeName.Text = dataReader.Item("名称") & ""
            editFrm.Explain.Text = dataReader.Item("说明") & ""
            editFrm.IsAddRecord = False
            ' KeyString keeps the name as it was before editing, so the dialog can still find the
            ' row after the user changes TypeName.
            editFrm.KeyString = dataReader.Item("名称") & ""
        End If
        ' The reader is closed before the modal dialog blocks this handler.
        dataReader.Close()
        editFrm.ShowDialog(Me)

    End Sub

    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        '添加车型信息
        Dim editFrm = New CarTypeEdit
        ' A new dialog with no fields set is used for adding.
        editFrm.ShowDialog(Me)
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Refresh only enables the timer; FillData runs on the next tick.
        Timer1.Enabled = True
    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Runs whichever item sits at index 1 of the context menu, and only while a row is
        ' selected.
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Items(1).PerformClick()
        End If
    End Sub

    Private Sub ToolAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAdd.Click
        '添加车型信息
        Dim editFrm = New CarTypeEdit
        editFrm.ShowDialog(Me)
    End Sub

    Private Sub ToolEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolEdit.Click
        '编辑车型信息
        Dim editFrm = New CarTypeEdit
        Dim sqlString As String
        ' Same lookup and dialog setup as the menu edit handler, started from this form's toolbar.
        sqlString = "select 名称,说明  from 车型 Where 名称='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Dim dataReader = OperatData.GetRecords(sqlString)
        If dataReader.Read() Then
            editFrm.TypeName.Text = dataReader.Item("名称") & ""
            editFrm.Explain.Text = dataReader.Item("说明") & ""
            editFrm.IsAddRecord = False
            editFrm.KeyString = dataReader.Item("名称") & ""
        End If
        dataReader.Close()
        editFrm.ShowDialog(Me)
    End Sub

    Private Sub ToolDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolDel.Click
        Dim sqlString As String
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "删除") = MsgBoxResult.Yes Then
            '从选择记录中获取关键字
            sqlString = Trim(ListView1.FocusedItem.Text & "")
            '执行删除操作
            If OperatData.DeleteRecords("delete * from 车型 where 名称='" + Replace(sqlString, "'", "''") + "'") > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub

    Private Sub ToolHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolHelp.Click
        MsgBox("测试版不提供帮助文件！", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' On a right click, context menu items 1, 2, 4 and 5 follow whether anything is selected;
        ' items 0 and 3 are not changed here.
        If e.Button = MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                ContextMenuStrip1.Items(1).Enabled = True
                ContextMenuStrip1.Items(2).Enabled = True
                ContextMenuStrip1.Items(4).Enabled = True
                ContextMenuStrip1.Items(5).Enabled = True
            Else
                ContextMenuStrip1.Items(1).Enabled = False
                ContextMenuStrip1.Items(2).Enabled = False
                ContextMenuStrip1.Items(4).Enabled = False
                ContextMenuStrip1.Items(5).Enabled = False
            End If
        End If
        ' After any mouse button, the Delete and Edit buttons on both MainFrm's toolbar and this
        ' form's toolbar are set to match the selection.
        If ListView1.SelectedItems.Count > 0 Then
            MainFrm.ToolDel.Enabled = True
            MainFrm.ToolEdit.Enabled = True
            ToolDel.Enabled = True
            ToolEdit.Enabled = True
        Else
            MainFrm.ToolDel.Enabled = False
            MainFrm.ToolEdit.Enabled = False
            ToolDel.Enabled = False
            ToolEdit.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
