' Shows the 员工档案 table in ListView1 and in the detail boxes, and hands this form's menu items,
' Timer1 and ListView1 to MainFrm through its ToolMenu fields so the main toolbar can drive them.
' FillData reloads the whole list, and it is reached only through Timer1, which refresh and a
' successful delete switch on. A click or key release on a row queries that row again by name and
' fills the detail boxes, while add and edit open an EmployeeEdit dialog. MainFrm's fields are set
' on load and on every activation, and cleared on close. Every lookup, edit and delete keys rows
' by the 姓名 value alone.
Imports System.Data.OleDb
Public Class Employee
    ''' <summary>
    ''' Used by the click, edit and delete handlers for single-row reads and deletes, and built once
    ''' per form from the same Access.Connection.Connect value that FillData passes to its adapter.
    ''' </summary>
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)


    ''' <summary>
    ''' 数据填充
    ''' </summary>
    Public Sub FillData()
        Dim strSql As String
        '生成SQL语句
        strSql = "select 姓名,性别,电话,手机,身份证 ,地址,说明 from 员工档案"
        Try
            ' If Fill throws, the list is not yet cleared and the old rows stay. An error while
            ' adding items leaves the list partly filled, and both cases end in the one message
            ' box below.
            Dim MyDataAdapter As New OleDbDataAdapter(strSql, Access.Connection.Connect)
            Dim MyDataSet As New DataSet()
            MyDataAdapter.Fill(MyDataSet)
            Dim i As Integer
            Dim j As Integer
            ListView1.Items.Clear()
            For i = 0 To MyDataSet.Tables(0).Rows.Count - 1
                ' Column 0 (姓名) becomes the item text, which the click, edit and delete handlers
                ' later match against. The row index i is passed as the item's image index.
                Dim aa As String = Trim(MyDataSet.Tables(0).Rows(i).Item(0))
                Dim lvi As New ListViewItem(aa, i)
                ' The remaining values start at index 1 and follow the SELECT order, so the
                ' ListView's columns must follow 性别 through 说明. Appending "" turns a DBNull field
                ' into an empty string before Trim.
                For j = 1 To MyDataSet.Tables(0).Columns.Count - 1
                    lvi.SubItems.Add(Trim(MyDataSet.Tables(0).Rows(i).Item(j) & ""))
                Next
                ListView1.Items.AddRange(New ListViewItem() {lvi})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Timer1 is a one-shot reload: it is enabled in the designer, at start and by refresh and
        ' delete, and the first tick turns it off and then fills the list.
        Timer1.Enabled = False     '禁止timer1事件
        '数据填充
        FillData()
    End Sub
    ''' <summary>
    ''' 对应于主窗口中的Activated事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>我想要程序响应快，初始化资源是根本。
    ''' 程序越庞大，越要精简。早添加，早收获；早准备，早主动！
    ''' </remarks>
    Private Sub Employee_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Repeats the Load assignments so MainFrm's fields point back at this form's items each
        ' time it becomes active. Delete and Edit stay disabled until MouseUp sees a selected row.
        MainFrm.ToolMenuAdd = 添加AToolStripMenuItem                   '给父窗体传值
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
        MainFrm.ToolPrint.Enabled = True
    End Sub
    Private Sub Employee_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing the references on close stops MainFrm from reaching this form's controls
        ' afterwards.
        MainFrm.ToolMenuAdd = Nothing
        MainFrm.ToolMenuEdit = Nothing
        MainFrm.ToolMenuDel = Nothing
        MainFrm.ToolMenuDetailed = Nothing
        MainFrm.ToolMenuPrint = Nothing
        MainFrm.ToolMenuFind = Nothing
        MainFrm.ToolMenuReFresh = Nothing
        MainFrm.ToolMenuTimer = Nothing
        MainFrm.ToolMenuListView = Nothing

        ' All five toolbar buttons are disabled here, Add and Print included.
        MainFrm.ToolAdd.Enabled = False
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = False
        MainFrm.ToolPrint.Enabled = False
    End Sub
    Private Sub Employee_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim i As Integer
        Dim Width As Integer
        Width = 0
        ' Sums every column but the last. For example, with six columns of 80 and a ListView 700
        ' wide, the last column gets 700 - 480 - 20 = 200.
        For i = 0 To ListView1.Columns.Count - 2

            Width = Width + ListView1.Columns(i).Width
        Next
        ListView1.Columns(ListView1.Columns.Count - 1).Width = ListView1.Width - Width - 20
    End Sub

    Private Sub Employee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrm.ToolMenuAdd = 添加AToolStripMenuItem                   '给父窗体传值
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
        MainFrm.ToolPrint.Enabled = True
    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Dim Strsql As String
        If ListView1.SelectedItems.Count >= 1 Then
            ' Single quotes in the name are doubled for the SQL literal, so O'Neil is sent as
            ' 'O''Neil'. Only the first matching row is shown when two employees share a name.
            Strsql = "select 姓名,性别,电话,手机,身份证,地址,说明 from 员工档案 Where 姓名='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
            Dim Records As OleDbDataReader = OperatData.GetRecords(Strsql)
            If Records.Read() Then
                EmployeeName.Text = Records("姓名") & ""
                Sex.Text = Records("性别") & ""
                Phone.Text = Records("电话") & ""
                MovePhone.Text = Records("手机") & ""
                IDCard.Text = Records("身份证") & ""
                Address.Text = Records("地址") & ""
                Explain.Text = Records("说明") & ""
            End If
            ' The reader is closed after use, whether or not a row was found.
            Records.Close()
        End If
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' A right click enables or disables context items 1, 2 and 4 according to whether a row is
        ' selected. Any button then sets MainFrm's Delete and Edit buttons the same way.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then '如果有被选中的行
                Me.ContextMenuStrip1.Items.Item(1).Enabled = True
                Me.ContextMenuStrip1.Items.Item(2).Enabled = True
                Me.ContextMenuStrip1.Items.Item(4).Enabled = True
            Else
                Me.ContextMenuStrip1.Items.Item(1).Enabled = False
                Me.ContextMenuStrip1.Items.Item(2).Enabled = False
                Me.ContextMenuStrip1.Items.Item(4).Enabled = False
            End If
        End If
        If ListView1.SelectedItems.Count > 0 Then '如果有被选中的行
            MainFrm.ToolDel.Enabled = True
            MainFrm.ToolEdit.Enabled = True
        Else
            MainFrm.ToolDel.Enabled = False
            MainFrm.ToolEdit.Enabled = False
        End If
    End Sub

    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        Dim fNewEmployee As New EmployeeEdit
        fNewEmployee.ShowDialog()
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim Employeename As String
        Dim r As Double
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "删除") = MsgBoxResult.Yes Then
            Employeename = Trim(ListView1.FocusedItem.Text & "")
            ' Removes every row with that name. r is what DeleteRecords returns; a value above
            ' zero counts as success, which disables Delete and Edit and enables Timer1 so the
            ' next tick reloads the list.
            r = OperatData.DeleteRecords("delete * from 员工档案 where 姓名='" & Replace(Employeename, "'", "''") & "'")
            If r > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub

    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        Dim Employee As New EmployeeEdit
        Dim sql As String
        ' Reads the focused row again from the table rather than from the ListView's subitems, so
        ' the editor starts from the stored values.
        sql = "select 姓名,性别,电话,手机,身份证,地址,说明 from 员工档案 Where 姓名='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Dim RecordEmployee As OleDbDataReader = OperatData.GetRecords(sql)
        If RecordEmployee.Read() Then
            Employee.EmployeeName.Text = RecordEmployee("姓名") & ""
            Employee.Sex.Text = RecordEmployee("性别") & ""
            Employee.Phone.Text = RecordEmployee("电话") & ""
            Employee.MovePhone.Text = RecordEmployee("手机") & ""
            Employee.IDCard.Text = RecordEmployee("身份证") & ""
            Employee.Address.Text = RecordEmployee("地址") & ""
            Employee.Explain.Text = RecordEmployee("说明") & ""
            ' These two are set only when the row was found. KeyString carries the stored name
            ' apart from the editable name box.
            Employee.IsAddRecord = False
            Employee.KeyString = RecordEmployee("姓名") & ""
        End If
        RecordEmployee.Close()
        ' ShowDialog blocks this handler until the editor closes.
        Employee.ShowDialog()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        If (ListView1.SelectedItems.Count > 0) Then
            ' The item is enabled first because PerformClick raises Click only on an enabled item,
            ' and MouseUp may have left it disabled.
            Me.ContextMenuStrip1.Items(1).Enabled = True
            Me.ContextMenuStrip1.Items(1).PerformClick()
        End If
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Refresh only switches Timer1 on; the reload happens on its next tick.
        Timer1.Enabled = True
    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Dim fEmployeePrint As New PrintEmployee
        ' Shown modeless, so this form stays usable while the print form is open.
        fEmployeePrint.Show()
    End Sub

    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        ' Releasing a key reuses the click handler, so moving the focus with the keyboard also
        ' updates the detail boxes.
        ListView1_Click(sender, e)
    End Sub
End Class
