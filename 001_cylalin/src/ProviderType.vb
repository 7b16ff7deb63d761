''' <summary>
''' Shows the supplier-type table (供应商类型, columns 名称 and 说明) in ListView1 and lets the user add,
''' edit, delete and refresh its rows. FillData reads every row through an OleDb adapter. Timer1
''' acts as the refresh trigger: delete and refresh only enable it, and its next tick reloads the
''' list once. On Load and Activated the form hands its menu items, timer and list view to MainFrm's
''' fields and sets the toolbar buttons; on close it clears them. Add and edit open ProviderTypeEdit
''' modally, and edit first looks up the focused row by its name.
''' </summary>
Public Class ProviderType

    ''' <summary>
    ''' Shared by the delete and edit handlers. It uses the same Access.Connection.Connect that the
    ''' adapter in FillData is given.
    ''' </summary>
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)

    Public Sub FillData()
        '填列表
        Dim SqlString As String
        '选择的完整语句

        SqlString = "select 名称,说明 from 供应商类型"
        ' If the connection or query fails, only the message box appears. Because Clear runs after
        ' Fill, a failed Fill leaves the previous rows in the list.
        Try
            Dim adp As New OleDb.OleDbDataAdapter(SqlString, Access.Connection.Connect)
            '选择适配器
            Dim ds As New DataSet
            ' The adapter opens a closed connection for the fill and closes it again afterwards.
            adp.Fill(ds)
            '获取数据集
            Dim I, J As Integer
            ListView1.Items.Clear() '清空列表
            For I = 0 To ds.Tables(0).Rows.Count - 1 Step 1
                ' Column 0 (名称) becomes the item text, and delete and edit use that text as the
                ' record key. For example, a row ("A ", "x") becomes the item "A" with the subitem
                ' "x".
                Dim ItemString As String = Trim(ds.Tables(0).Rows(I).Item(0))
                '获取每行第一列数据作为列表内容的一部分
                Dim DataItem As New ListViewItem(ItemString, I)
                ' J starts at 1 because column 0 is already the item text. With this query, 说明 is
                ' the only subitem.
                For J = 1 To ds.Tables(0).Columns.Count - 1 Step 1
                    '向每行增加子项
                    If ds.Tables(0).Columns(J).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(ds.Tables(0).Rows(I).Item(J) & "")) Then
                        ' Str keeps a leading space for the sign, so a number 12 shows as " 12"; text is left as written.
                        DataItem.SubItems.Add(Str(ds.Tables(0).Rows(I).Item(J) & ""))
                    Else
                        ' String-typed or non-numeric values are trimmed. Appending "" turns a
                        ' DBNull into an empty string before Trim runs.
                        DataItem.SubItems.Add(Trim(ds.Tables(0).Rows(I).Item(J) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {DataItem})

            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try


    End Sub

    ''' <summary>
    ''' The timer switches itself off first, so each enabling gives exactly one reload.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '时钟事件
        Timer1.Enabled = False
        FillData()
    End Sub

    ''' <summary>
    ''' When a row is selected, this clicks context-menu item 1. That item takes the same action as
    ''' if the user had clicked it.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


        If ListView1.SelectedItems.Count > 0 Then
            ' Items are looked up by position, so reordering the context menu changes what a
            ' double-click does.
            ContextMenuStrip1.Items.Item(1).PerformClick()
        End If
    End Sub

#Region "窗体事件"
    ''' <summary>
    ''' This repeats the Load registration so MainFrm points at this form's controls again whenever
    ''' it regains focus. Delete, edit, find and print stay off until a row is selected on mouse-up.
    ''' </summary>
    Private Sub ProviderType_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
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

''' <summary>
''' Clearing the fields leaves MainFrm holding none of this closed form's controls. Every toolbar
''' button is disabled here, including Add.
''' </summary>
Private Sub ProviderType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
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
''' Load and Activated set identical state, so either one alone leaves MainFrm consistent.
''' </summary>
Private Sub ProviderType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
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

#End Region

#Region "菜单事件"

    ''' <summary>
    ''' Opens the editor with nothing preset, owned by this form.
    ''' </summary>
    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        Dim form As New ProviderTypeEdit
        form.ShowDialog(Me)
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        ' Without a focused item there is no name to delete by.
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "删除") = MsgBoxResult.Yes Then
            Dim KeyString As String = Trim(ListView1.FocusedItem.Text & "")
            ' Single quotes are doubled for the SQL literal, so O'Neil becomes 'O''Neil'. A count
            ' above zero means a row was removed. The selection is then gone, so edit and delete
            ' are disabled and the timer schedules the reload.
            If OperatData.DeleteRecords("delete * from 供应商类型 where 名称='" & KeyString.Replace("'", "''") & "'") > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                ' Reached when no row matched the name, which also covers the case where
                ' DeleteRecords returns zero.
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub

    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        Dim form As New ProviderTypeEdit, CmdString As String

        ' Looks up the full record by the focused item's trimmed name, quoting it the same way as
        ' delete.
        CmdString = "select 名称,说明 from 供应商类型 Where 名称='" & Trim(ListView1.FocusedItem.Text & "").Replace("'", "''") & "'"
        Dim DataReader As OleDb.OleDbDataReader = OperatData.GetRecords(CmdString)

        ' If no row matches, the editor opens with none of these fields set. KeyString keeps the
        ' name as it was read, separate from the editable TypeName box.
        If DataReader.Read Then
            form.TypeName.Text = DataReader("名称") & ""
            form.Explain.Text = DataReader("说明") & ""
            form.IsAddRecord = False
            form.KeyString = DataReader("名称") & ""
        End If
        ' The reader is closed before the modal dialog blocks this method.
        DataReader.Close()

        form.ShowDialog(Me)
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' The refresh itself happens on the next timer tick.
        Timer1.Enabled = True
    End Sub

#End Region

#Region "工具栏事件"

    ''' <summary>
    ''' Same lookup and editor setup as the edit menu handler.
    ''' </summary>
    Private Sub ToolEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolEdit.Click
        Dim form As New ProviderTypeEdit, CmdString As String

        CmdString = "select 名称,说明 from 供应商类型 Where 名称='" & Trim(ListView1.FocusedItem.Text & "").Replace("'", "''") & "'"
        Dim DataReader As OleDb.OleDbDataReader = OperatData.GetRecords(CmdString)

        If DataReader.Read Then
            form.TypeName.Text = DataReader("名称") & ""
            form.Explain.Text = DataReader("说明") & ""
            form.IsAddRecord = False
            form.KeyString = DataReader("名称") & ""
        End If
        DataReader.Close()

        form.ShowDialog(Me)
    End Sub

    Private Sub ToolAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAdd.Click
        Dim form As New ProviderTypeEdit
        form.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Same delete and refresh sequence as the delete menu handler.
    ''' </summary>
    Private Sub ToolDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolDel.Click
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "删除") = MsgBoxResult.Yes Then
            Dim KeyString As String = Trim(ListView1.FocusedItem.Text & "")
            If OperatData.DeleteRecords("delete * from 供应商类型 where 名称='" & KeyString.Replace("'", "''") & "'") > 0 Then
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

#End Region


    ''' <summary>
    ''' A right click enables or disables context items 1, 2, 4 and 5 by selection; items 0 and 3
    ''' are never touched. After any button, the edit and delete buttons on both toolbars follow the
    ''' selection.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                ContextMenuStrip1.Items.Item(1).Enabled = True
                ContextMenuStrip1.Items.Item(2).Enabled = True
                ContextMenuStrip1.Items.Item(4).Enabled = True
                ContextMenuStrip1.Items.Item(5).Enabled = True
            Else
                ContextMenuStrip1.Items.Item(1).Enabled = False
                ContextMenuStrip1.Items.Item(2).Enabled = False
                ContextMenuStrip1.Items.Item(4).Enabled = False
                ContextMenuStrip1.Items.Item(5).Enabled = False
            End If
        End If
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
