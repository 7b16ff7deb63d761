' Shows the rows of the 会员类型 table (名称 and 说明) in ListView1, and lets the user add, edit and
' delete them through MemberTypeEdit dialogs. On load and on each activation, the form hands its
' menu items, Timer1 and ListView1 to MainFrm so the main toolbar can act on them. On close it
' clears those references again. Reloads are deferred: delete and refresh only enable Timer1, and
' its tick calls FillData. Edit and delete find the database row by the focused item's text, which
' is the trimmed 名称 value.
Imports System.Data.OleDb
Imports Wuming
Public Class MemberType
    ''' <summary>
    ''' One shared helper built on Access.Connection.Connect; the edit handlers use it for lookups
    ''' and the delete handlers for deletes.
    ''' </summary>
    Private OperatData As New Operation(Access.Connection.Connect)

    Public Sub FillData()
        Dim SqlString As String
        SqlString = "select 名称,说明 from 会员类型"
        Try
            ' If Fill throws, the Catch shows one message and the list keeps its old rows. A
            ' failure inside the loop leaves only the rows added so far.
            Dim da As New OleDbDataAdapter(SqlString, Access.Connection.Connect)
            Dim Ds As New DataSet
            da.Fill(Ds)

            Dim i, j, k As Integer
            Dim LvItem As ListViewItem
            Dim sTemp As String
            Dim cmose As Long
            ListView1.Items.Clear()
            ' Each row becomes one item: column 0 is the item text and later columns become
            ' subitems. The row index is also passed as the item's image index.
            For i = 0 To Ds.Tables(0).Rows.Count - 1
                sTemp = Trim(Ds.Tables(0).Rows(i).Item(0))
                LvItem = New ListViewItem(sTemp, i)
                For k = 1 To Ds.Tables(0).Columns.Count - 1
                    ' Appending "" turns DBNull into an empty string before Trim and IsNumeric
                    ' run. An empty value is not numeric, so it falls to the text branch and shows
                    ' blank.
                    If Ds.Tables(0).Columns(k).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(Ds.Tables(0).Rows(i).Item(k) & "")) Then
                        ' Numbers are shown as a Double, so 12.50 displays as 12.5; text such as
                        ' "007" is left as written.
                        LvItem.SubItems.Add(CDbl(Ds.Tables(0).Rows(i).Item(k) & ""))
                    Else
                        LvItem.SubItems.Add(Trim(Ds.Tables(0).Rows(i).Item(k) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {LvItem})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, " 连接数据库")
        End Try
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is turned off first so that one enable gives exactly one reload.
        Timer1.Enabled = False
        Me.FillData()
    End Sub

    Private Sub MemberType_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activation re-registers this form's items with MainFrm and resets the buttons. Add
        ' starts enabled; Delete, Edit, Find and Print start disabled until ListView1_MouseUp sees
        ' a selection and turns Delete and Edit on.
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

    Private Sub MemberType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Drops every reference MainFrm holds to this form's controls and disables all five shared
        ' toolbar buttons.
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

    Private Sub MemberType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Does the same registration as Activated, so the toolbar is wired even before the first
        ' activation.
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

    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        ' Without a focused item there is no key to look up, so the handler returns silently.
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim MyDialog As MemberTypeEdit
        MyDialog = New MemberTypeEdit
        Dim SqlString As String
        Dim Records As OleDbDataReader
        ' Single quotes in the name are doubled before it goes into the SQL literal. For example,
        ' O'Neil is sent as 名称='O''Neil'.
        SqlString = "select 名称,说明 " & " from 会员类型 Where 名称='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Records = OperatData.GetRecords(SqlString)
        ' If no row matches, the dialog still opens, but these fields and flags are left unset.
        If Records.Read Then
            MyDialog.TypeName.Text = Records("名称") & ""
            MyDialog.Explain.Text = Records("说明") & ""
            MyDialog.IsAddRecord = False
            MyDialog.KeyString = Records("名称") & ""
        End If
        ' The reader is closed before the modal dialog opens, so it is not held open while the
        ' user edits. The list is not reloaded after the dialog returns.
        Records.Close()
        MyDialog.ShowDialog(Me)
    End Sub

    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        Dim MyDialog As MemberTypeEdit
        MyDialog = New MemberTypeEdit
        ' A new-record dialog opens with no owner and no fields filled in.
        MyDialog.ShowDialog()
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim KeyString As String
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "删除") = MsgBoxResult.Yes Then
            KeyString = Trim(ListView1.FocusedItem.Text & "")
            ' Any affected-row count above zero counts as success. The reload is then scheduled
            ' through Timer1. Delete and Edit are disabled because the focused row is about to
            ' disappear.
            If OperatData.DeleteRecords("delete * from 会员类型 where 名称='" & Replace(KeyString, "'", "''") & "'") > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "删除")
            End If
        End If
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Refresh only schedules a reload; FillData runs on the next timer tick.
        Timer1.Enabled = True
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Items(1).PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the Add menu item.
    ''' </summary>
    Private Sub ToolAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAdd.Click
        Dim MyDialog As MemberTypeEdit
        MyDialog = New MemberTypeEdit
        MyDialog.ShowDialog()
    End Sub

    Private Sub ToolEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolEdit.Click
        ' Does the same as the Edit menu item, using the same quote-doubling lookup.
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim MyDialog As MemberTypeEdit
        MyDialog = New MemberTypeEdit
        Dim SqlString As String
        Dim Records As OleDbDataReader
        SqlString = "select 名称,说明 " & " from 会员类型 Where 名称='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Records = OperatData.GetRecords(SqlString)
        If Records.Read Then
            MyDialog.TypeName.Text = Records("名称") & ""
            MyDialog.Explain.Text = Records("说明") & ""
            MyDialog.IsAddRecord = False
            MyDialog.KeyString = Records("名称") & ""
        End If
        Records.Close()
        MyDialog.ShowDialog(Me)
    End Sub

    Private Sub ToolDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolDel.Click
        ' Does the same as the Delete menu item, including the confirmation and the row-count
        ' check.
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim KeyString As String
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "删除") = MsgBoxResult.Yes Then
            KeyString = Trim(ListView1.FocusedItem.Text & "")
            If OperatData.DeleteRecords("delete * from 会员类型 where 名称='" & Replace(KeyString, "'", "''") & "'") > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "删除")
            End If
        End If
    End Sub

    Private Sub ToolHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolHelp.Click
        MsgBox("测试版不提供帮助文件！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' The context-menu entries are addressed by position (1, 2, 4, 5), so reordering
        ' ContextMenuStrip1 changes which entries this toggles.
        If e.Button = Windows.Forms.MouseButtons.Right Then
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
        ' This runs on any mouse button. It keeps the Delete and Edit buttons on both MainFrm and
        ' this form's own toolbar in step with whether something is selected.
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
End Class
