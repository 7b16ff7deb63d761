' Shows supplier records from the 供应商信息 table in ListView1, fills the detail fields on this form
' for the selected row, and hosts the add, edit, delete, find, print and refresh menu items.
' FillData reloads the whole list with an OleDbDataAdapter, and every reload runs through Timer1:
' refresh and a successful delete enable it, and its tick calls FillData. Load and Activated hand
' this form's menu items, timer and list view to MainFrm and set its toolbar buttons, and
' FormClosed clears them again. Edit and delete on the toolbar follow the list selection, which
' MouseUp checks.
Imports Wuming
Imports System.Data.OleDb
Public Class Provider
    ''' <summary>
    ''' OperatData runs the single-record queries for the detail panel and the edit dialog, and also
    ''' runs the delete.
    ''' </summary>
    Dim OperatData As New Operation(Connection.Connect)

    Public Sub FillData()
        Dim sql As String
        ' Columns are read by position, not by name: column 0, the supplier ID, becomes the item
        ' text, and each later column becomes a subitem in this order, so this list must match
        ' ListView1's column order.
        sql = "select 供应商编号,供应商名称,供应商类型,联系人 ,电话,传真,邮编,备注 from 供应商信息"

        Try
            Dim da As New OleDbDataAdapter(sql, Connection.Connect)
            Dim ds As New DataSet
            Dim j, k As Integer
            da.Fill(ds)

            '清空列表。
            ListView1.Items.Clear()
            '使用循环，将列表添加到listview中。
            For j = 0 To ds.Tables(0).Rows.Count - 1

                Dim tempstring As String
                tempstring = Trim(ds.Tables(0).Rows(j).Item(0))
                ' The second argument is the image index, which is set to the row number j.
                Dim item As New ListViewItem(tempstring, j)

                '将第一列后的所有数据添加为子项。
                '这种方法不会出现第一位装换为对象的错误。
                For k = 1 To ds.Tables(0).Columns.Count - 1
                    ' Both branches append & "" so a DBNull value becomes an empty string. Numeric
                    ' text is added untrimmed and other text is trimmed, so " 0571 " passes the
                    ' trimmed IsNumeric test and is added with its spaces.
                    If IsNumeric(Trim(ds.Tables(0).Rows(j).Item(k) & "")) Then
                        item.SubItems.Add(ds.Tables(0).Rows(j).Item(k) & "")
                    Else
                        item.SubItems.Add(Trim(ds.Tables(0).Rows(j).Item(k) & ""))
                    End If
                Next

                '将生成的项添加到ListView1中。
                ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {item})
            Next
        Catch ex As Exception
            ' Every exception ends up here with the same message, and any rows already added
            ' before the failure stay in the list.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")

        End Try
    End Sub
    ''' <summary>
    ''' Timer1 starts enabled, so its first tick switches it off and loads the list once after
    ''' the form is up. Refresh and delete reload the list by re-enabling it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        FillData()
    End Sub

    ''' <summary>
    ''' Activated repeats the Load registration, so MainFrm's shared tool slots point back to this
    ''' form's items each time it becomes the active form.
    ''' </summary>
    Private Sub Provider_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        With MainFrm
            .ToolMenuAdd = 添加AToolStripMenuItem
            .ToolMenuEdit = 修改EToolStripMenuItem
            .ToolMenuDel = 删除DToolStripMenuItem
            .ToolMenuDetailed = 详细XToolStripMenuItem
            .ToolMenuPrint = 打印PToolStripMenuItem
            .ToolMenuFind = 查找FToolStripMenuItem
            .ToolMenuReFresh = 刷新RToolStripMenuItem
            .ToolMenuTimer = Timer1
            .ToolMenuListView = ListView1
            .ToolAdd.Enabled = True
            ' Delete and edit start disabled until MouseUp finds a selected row.
            .ToolDel.Enabled = False
            .ToolEdit.Enabled = False
            .ToolFind.Enabled = True
            .ToolPrint.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Clears the references, so MainFrm no longer holds this closed form's menu items, timer or
    ''' list view, and disables the toolbar buttons.
    ''' </summary>
    Private Sub Provider_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        With MainFrm
            .ToolMenuAdd = Nothing
            .ToolMenuEdit = Nothing
            .ToolMenuDel = Nothing
            .ToolMenuDetailed = Nothing
            .ToolMenuPrint = Nothing
            .ToolMenuFind = Nothing
            .ToolMenuReFresh = Nothing
            .ToolMenuTimer = Nothing
            .ToolMenuListView = Nothing
            .ToolAdd.Enabled = False
            .ToolDel.Enabled = False
            .ToolEdit.Enabled = False
            .ToolFind.Enabled = False
            .ToolPrint.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' Stretches the last column to fill the space the others leave. For example, with ListView1
    ''' 800 wide and the other columns totalling 600, the last column becomes 800 - 600 - 20 = 180.
    ''' </summary>
    Private Sub Provider_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim i, j As Integer
        j = 0
        For i = 0 To ListView1.Columns.Count - 2
            j = j + ListView1.Columns(i).Width
        Next
        ListView1.Columns(ListView1.Columns.Count - 1).Width = ListView1.Width - j - 20
    End Sub

    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        Dim F As New ProviderEdit
        ' A new supplier gets an ID made of "P-" followed by the GetTempID result, and the dialog
        ' is modal with this form as owner.
        F.ProviderID.Text = "P-" & GetTempID()
        F.ShowDialog(Me)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' The reload is not called directly; it runs on the next timer tick.
        Timer1.Enabled = True
    End Sub

    Private Sub Provider_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With MainFrm
            .ToolMenuAdd = 添加AToolStripMenuItem
            .ToolMenuEdit = 修改EToolStripMenuItem
            .ToolMenuDel = 删除DToolStripMenuItem
            .ToolMenuDetailed = 详细XToolStripMenuItem
            .ToolMenuPrint = 打印PToolStripMenuItem
            .ToolMenuFind = 查找FToolStripMenuItem
            .ToolMenuReFresh = 刷新RToolStripMenuItem
            .ToolMenuTimer = Timer1
            .ToolMenuListView = ListView1
            .ToolAdd.Enabled = True
            .ToolDel.Enabled = False
            .ToolEdit.Enabled = False
            .ToolFind.Enabled = True
            .ToolPrint.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Handles both Click and KeyUp, so moving through the list with the keyboard also refreshes
    ''' the detail fields. The lookup uses the focused item's trimmed text with single quotes
    ''' doubled, and it reads at most one row.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click, ListView1.KeyUp
        Dim SqlString As String
        Dim Dr As OleDbDataReader
        If ListView1.SelectedItems.Count >= 1 Then
            SqlString = "select 供应商编号,供应商名称,供应商类型,联系人,电话,传真,邮编,Email,网址,税号,银行帐号,开户行,所属地区,地址,备注 from 供应商信息 Where 供应商编号='" & Trim(ListView1.FocusedItem.Text & "").Replace("'", "''") & "'"
            Dr = OperatData.GetRecords(SqlString)
            If Dr.Read Then
                ProviderID.Text = Dr("供应商编号")
                ProviderName.Text = Dr("供应商名称")
                ' The type is added to the combo box only when it is missing, so repeated clicks
                ' don't add it twice and the Text assignment can show it.
                If Not CmbProviderType.Items.Contains(Dr("供应商类型")) Then CmbProviderType.Items.Add((Dr("供应商类型")))
                CmbProviderType.Text = Dr("供应商类型")
                ConnectMan.Text = Dr("联系人")
                Phone.Text = Dr("电话")
                PostCode.Text = Dr("邮编")
                Email.Text = Dr("Email")
                NetAddress.Text = Dr("网址")
                TaxLaw.Text = Dr("税号")
                BankID.Text = Dr("银行帐号")
                OpenBank.Text = Dr("开户行")
                BelongTo.Text = Dr("所属地区")
                Address.Text = Dr("地址")
                Explain.Text = Dr("备注")
            End If
            ' The reader is closed whether or not a row was found.
            Dr.Close()
        End If
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' On a right click, context menu items 1, 2 and 4 are enabled only when a row is selected.
        ' The toolbar check below runs for any mouse button.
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
        If ListView1.SelectedItems.Count > 0 Then
            MainFrm.ToolDel.Enabled = True
            MainFrm.ToolEdit.Enabled = True
        Else
            MainFrm.ToolDel.Enabled = False
            MainFrm.ToolEdit.Enabled = False
        End If
    End Sub

    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click
        Dim F As New ProviderFind
        F.ShowDialog()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Item 1 is enabled before PerformClick, because a disabled ToolStripItem ignores
    ''' PerformClick.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Items(1).Enabled = True
            ContextMenuStrip1.Items(1).PerformClick()
        End If
    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        ' The print form opens without blocking, unlike the add, edit and find dialogs.
        Dim F As New PrintProvider
        F.Show()
    End Sub

    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        Dim f As New ProviderEdit
        Dim SqlString As String
        Dim Dr As OleDbDataReader
        ' Loads the focused supplier's full record into a new ProviderEdit. If no row matches, the
        ' dialog still opens with its fields empty and IsAddRecord and KeyString left unset.
        SqlString = "select 供应商编号,供应商名称,供应商类型,联系人,电话,传真,邮编,Email,网址,税号,银行帐号,开户行,所属地区,地址,备注 from 供应商信息 Where 供应商编号='" & Trim(ListView1.FocusedItem.Text & "").Replace("'", "''") & "'"
        Dr = OperatData.GetRecords(SqlString)
        If Dr.Read Then
            f.ProviderID.Text = Dr("供应商编号")
            f.ProviderName.Text = Dr("供应商名称")
            ' No Contains check is needed here, because the combo box belongs to a new dialog.
            f.CmbProviderType.Items.Add((Dr("供应商类型")))
            f.CmbProviderType.Text = Dr("供应商类型")
            f.ConnectMan.Text = Dr("联系人")
            f.Phone.Text = Dr("电话")
            f.Fax.Text = Dr("传真")
            f.PostCode.Text = Dr("邮编")
            f.Email.Text = Dr("Email")
            f.NetAddress.Text = Dr("网址")
            f.TaxLaw.Text = Dr("税号")
            f.BankID.Text = Dr("银行帐号")
            f.OpenBank.Text = Dr("开户行")
            f.BelongTo.Text = Dr("所属地区")
            f.Address.Text = Dr("地址")
            f.Explain.Text = Dr("备注")
            f.IsAddRecord = False
            ' KeyString gets the supplier ID as it was read from the database, before any edit.
            f.KeyString = Dr("供应商编号")
        End If
        Dr.Close()
        ' The dialog opens only after the reader is closed.
        f.ShowDialog(Me)
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        ' Without a focused item there is no ID to delete, so the handler does nothing.
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "删除") = MsgBoxResult.Yes Then
            Dim SqlString As String
            SqlString = Trim(ListView1.FocusedItem.Text & "")
            ' A result above zero counts as success. The toolbar buttons are then disabled because
            ' the deleted row can no longer be selected, and Timer1 reloads the list.
            If OperatData.DeleteRecords("delete * from 供应商信息 where 供应商编号='" & SqlString.Replace("'", "''") & "'") > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub

End Class
