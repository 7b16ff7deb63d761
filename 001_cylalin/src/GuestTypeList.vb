' Shows the rows of the 客户类型 table in ListView1 and lets the user add, edit and delete them
' through the GuestType dialog, from this form's menus and toolbar or from the main form's
' toolbar. Reloads are never done directly after a change: each path just enables Timer1, whose
' tick turns itself off and calls FillData once. While the form is active it hands its menu items,
' timer and list to MainFrm, and it clears them again on close. The edit and delete buttons on
' both toolbars follow the list selection, which ListView1_MouseUp updates.
Imports System.Data.OleDb
Imports Wuming

Public Class GuestTypeList

    ''' <summary>
    ''' One Operation object on the shared connection serves every delete and edit lookup on this
    ''' form.
    ''' </summary>
    Dim OperatData As New Operation(Access.Connection.Connect)
    '初始化列表
    Public Sub FillData()
        Dim SQL As String
        SQL = "select 名称,说明 from 客户类型"
        Try
            ' The ListView is cleared only after Fill succeeds, so if the query throws, the old
            ' rows stay on screen and only the message below appears.
            Dim Adapter As New OleDb.OleDbDataAdapter(SQL, Access.Connection.Connect)
            Dim CategoryDs As New DataSet
            Adapter.Fill(CategoryDs)
            ListView1.Items.Clear()
            Dim i, J As Integer
            For i = 0 To CategoryDs.Tables(0).Rows.Count - 1
                Dim sKeyname As String = Trim(CategoryDs.Tables(0).Rows(i).Item(0))
                ' The row index doubles as the image index, so the fourth row (i = 3) asks for
                ' image 3 of the list's image list.
                Dim itmX As New ListViewItem(sKeyname, i)   '添加第一行，图片索引值可以为 0
                ' J starts at 1 because column 0 is already the item text; with this query only 说明
                ' becomes a subitem.
                For J = 1 To CategoryDs.Tables(0).Columns.Count - 1
                    ' Appending "" turns a database null into an empty string before Trim, so a
                    ' row with no 说明 gets an empty subitem.
                    If IsNumeric(Trim(CategoryDs.Tables(0).Rows(i).Item(J) & "")) Then
                        itmX.SubItems.Add(Trim(CategoryDs.Tables(0).Rows(i).Item(J) & ""))
                    Else
                        itmX.SubItems.Add(Trim(CategoryDs.Tables(0).Rows(i).Item(J) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {itmX})
            Next
        Catch ex As Exception
            ' Any failure in the block, from connecting to filling, ends up in this same message.
            MsgBox("无法打开数据库！", vbInformation, " 连接数据库")
        End Try

    End Sub
    '定时器取数据
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Switching the timer off first makes each enable produce exactly one reload, however many
        ' changes asked for it.
        Timer1.Enabled = False
        Call FillData()
    End Sub
    '双击编辑
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Items(1) is the same context entry that MouseUp enables only when a row is selected.
        If ListView1.SelectedItems.Count > 0 Then ContextMenuStrip1.Items(1).PerformClick()
    End Sub

    '给工具按钮赋值菜单
    Private Sub GuestTypeList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


        ' Activated repeats the Load assignments so that, when several child forms share MainFrm,
        ' its toolbar drives whichever form last gained focus.
        MainFrm.ToolMenuAdd = Me.添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = Me.修改EToolStripMenuItem
        MainFrm.ToolMenuDel = Me.删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = Me.详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = Me.打印PToolStripMenuItem
        MainFrm.ToolMenuFind = Me.查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = Me.刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Me.Timer1
        MainFrm.ToolMenuListView = Me.ListView1

        ' Only Add starts enabled; Edit and Delete wait until MouseUp sees a selection.
        MainFrm.ToolAdd.Enabled = True
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = False
        MainFrm.ToolPrint.Enabled = False
    End Sub
    Private Sub GuestTypeList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releasing the references keeps MainFrm from acting on the menu items and list of a form
        ' that is already closed.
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
    Private Sub GuestTypeList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        MainFrm.ToolMenuAdd = Me.添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = Me.修改EToolStripMenuItem
        MainFrm.ToolMenuDel = Me.删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = Me.详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = Me.打印PToolStripMenuItem
        MainFrm.ToolMenuFind = Me.查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = Me.刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Me.Timer1
        MainFrm.ToolMenuListView = Me.ListView1

        MainFrm.ToolAdd.Enabled = True
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = False
        MainFrm.ToolPrint.Enabled = False
    End Sub
    '删除记录
    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        ' Delete works on the focused item, not on SelectedItems.
        If Me.ListView1.FocusedItem Is Nothing Then Exit Sub
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "删除") = MsgBoxResult.Yes Then
            Dim CategoryName As String
            CategoryName = Trim(Me.ListView1.FocusedItem.Text & "")
            ' Doubling single quotes keeps the name inside the SQL literal; a name like O'Neil is
            ' sent as 'O''Neil'. Success is judged by DeleteRecords returning more than zero.
            If OperatData.DeleteRecords("delete * from 客户类型 where 名称='" & Replace(CategoryName, "'", "''") & "'") > 0 Then
                ' The deleted row was the target, so Edit and Delete stay off until the user
                ' selects again, and the timer reloads the list.
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", vbInformation, "删除")
            End If
        End If
    End Sub
    '编辑记录
    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        Dim GuestTypeInfo As New GuestType
        Dim SQL As String
        ' The row is looked up again by its trimmed text rather than read from the list, so the
        ' dialog gets current database values.
        SQL = "select 名称,说明  from 客户类型 Where 名称='" & Replace(Trim(Me.ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Dim myReader As OleDbDataReader = OperatData.GetRecords(SQL)
        ' If no row matches, the dialog still opens, with none of these fields set.
        If myReader.Read Then
            GuestTypeInfo.TypeName.Text = myReader("名称") & ""
            GuestTypeInfo.Explain.Text = myReader("说明") & ""
            GuestTypeInfo.IsAddRecord = False
            ' KeyString keeps the name exactly as it was read, before the user can change
            ' TypeName.
            GuestTypeInfo.KeyString = myReader("名称") & ""
        End If
        ' The reader is closed before the modal dialog opens, so it is not held open while the
        ' user edits.
        myReader.Close()
        GuestTypeInfo.ShowDialog(Me)
    End Sub
    '添加记录
    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        Dim GuestTypeInfo As New GuestType
        ' A fresh GuestType with nothing set is used for adding; the edit paths set IsAddRecord to
        ' False to tell the two cases apart.
        GuestTypeInfo.ShowDialog(Me)
    End Sub
    '刷新
    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Refresh only arms the timer; the reload happens on its next tick.
        Timer1.Enabled = True
    End Sub
    '工具条添加
    Private Sub ToolAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAdd.Click
        Dim GuestTypeInfo As New GuestType
        GuestTypeInfo.ShowDialog(Me)
    End Sub
    '工具条编辑
    Private Sub ToolEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolEdit.Click
        ' Unlike the context-menu edit, this path checks for a focused item before using it.
        If Me.ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim GuestTypeInfo As New GuestType
        Dim SQL As String
        SQL = "select 名称,说明  from 客户类型 Where 名称='" & Replace(Trim(Me.ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Dim myReader As OleDbDataReader = OperatData.GetRecords(SQL)
        If myReader.Read Then
            GuestTypeInfo.TypeName.Text = myReader("名称") & ""
            GuestTypeInfo.Explain.Text = myReader("说明") & ""
            GuestTypeInfo.IsAddRecord = False
            GuestTypeInfo.KeyString = myReader("名称") & ""
        End If
        myReader.Close()
        GuestTypeInfo.ShowDialog(Me)
    End Sub
    '工具条删除
    Private Sub ToolDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolDel.Click
        If Me.ListView1.FocusedItem Is Nothing Then Exit Sub
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "删除") = MsgBoxResult.Yes Then
            Dim CategoryName As String
            CategoryName = Trim(Me.ListView1.FocusedItem.Text & "")
            ' Same quote-doubled delete as the context-menu path; the two must be kept in step.
            If OperatData.DeleteRecords("delete * from 客户类型 where 名称='" & Replace(CategoryName, "'", "''") & "'") > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", vbInformation, "删除")
            End If
        End If
    End Sub
    Private Sub ToolHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolHelp.Click
        MsgBox("测试版不提供帮助文件！", vbInformation, "提示")
    End Sub
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' Context entries 1, 2, 4 and 5 follow the selection; entries 0 and 3 are never changed
        ' here.
        If e.Button = MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                Me.ContextMenuStrip1.Items(1).Enabled = True
                Me.ContextMenuStrip1.Items(2).Enabled = True
                Me.ContextMenuStrip1.Items(4).Enabled = True
                Me.ContextMenuStrip1.Items(5).Enabled = True
            Else
                Me.ContextMenuStrip1.Items(1).Enabled = False
                Me.ContextMenuStrip1.Items(2).Enabled = False
                Me.ContextMenuStrip1.Items(4).Enabled = False
                Me.ContextMenuStrip1.Items(5).Enabled = False
            End If
        End If
        ' This part runs for every mouse button, so a left click on empty space also turns Edit
        ' and Delete off on both toolbars.
        If ListView1.SelectedItems.Count > 0 Then
            MainFrm.ToolDel.Enabled = True
            MainFrm.ToolEdit.Enabled = True

            Me.ToolDel.Enabled = True
            Me.ToolEdit.Enabled = True
        Else
            MainFrm.ToolDel.Enabled = False
            MainFrm.ToolEdit.Enabled = False

            Me.ToolDel.Enabled = False
            Me.ToolEdit.Enabled = False
        End If
    End Sub
End Class
