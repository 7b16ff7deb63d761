' Purchase records from 采购记录 are listed in ListView1 through an OleDb data adapter, and the
' focused record's header fields are shown in this form's own controls. From here the user can
' add, edit, delete, approve, search and print records. On load and on activation the form hands
' its menu items, Timer1 and ListView1 to MainFrm, so the main window's toolbar drives this form.
' Reloads go through Timer1: handlers that change data enable it, and its next tick calls
' FillData. Delete and approve first read the record's 状态 and stop when it is '已审'.
Imports System.Data.OleDb
Public Class Buy
    ''' <summary>
    ''' Built over the shared Connection.Connect; serves the single-value lookups, reader queries,
    ''' deletes and updates below.
    ''' </summary>
    Dim OperatData As Wuming.Operation = New Wuming.Operation(Connection.Connect)

    ''' <summary>
    ''' Lists only rows whose 状态 is '未审'. The first column (单号) becomes the item text and each later
    ''' column a subitem, so subitem order follows the SELECT order. Non-string columns whose value
    ''' passes IsNumeric go through CDbl, so a stored 120.50 shows as 120.5; DBNull becomes ""
    ''' through the &amp; "" concatenation. Any failure shows the one message box.
    ''' </summary>
    Public Sub FillData()
        Dim SqlString As String = "select 单号,供应商编号,供应商名称,导购员 ,总额,已付,日期,状态,说明 from 采购记录 Where 状态='未审'"
        Dim ListItem As ListViewItem
        Dim DataRead As OleDbDataAdapter
        Dim I, J As Integer
        Dim DataTemp As DataSet
        Dim TempStr As String
        Try
            DataRead = New OleDbDataAdapter(SqlString, Connection.Connect)
            DataTemp = New DataSet
            DataRead.Fill(DataTemp)
            ' The clear comes after Fill, so if the query fails the old rows stay on screen; if a
            ' later row fails to convert, the rows added before it remain.
            ListView1.Items.Clear()
            For I = 0 To DataTemp.Tables(0).Rows.Count - 1
                TempStr = Trim(DataTemp.Tables(0).Rows(I).Item(0))
                ' The row index is passed as the item's image index.
                ListItem = New ListViewItem(TempStr, I)
                For J = 1 To DataTemp.Tables(0).Columns.Count - 1
                    If DataTemp.Tables(0).Columns(J).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(DataTemp.Tables(0).Rows(I).Item(J) & "")) Then
                        ListItem.SubItems.Add(CDbl(DataTemp.Tables(0).Rows(I).Item(J) & ""))
                    Else
                        ListItem.SubItems.Add(Trim(DataTemp.Tables(0).Rows(I).Item(J) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListItem})
            Next
        Catch eee As Exception
            MsgBox("无法打开数据库！", vbInformation, " 连接数据库")
        End Try
    End Sub
    ''' <summary>
    ''' Timer1 is enabled in the designer, so the first tick after the form opens switches it off and
    ''' fills the list; refresh, delete and approve switch it back on to reload once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        FillData()
    End Sub

    ''' <summary>
    ''' Repeats the Load wiring so that, when the user switches back to this form, MainFrm's shared
    ''' toolbar again points at this form's menu items, timer and list. Delete and Edit start
    ''' disabled until a selection re-enables them in ListView1_MouseUp.
    ''' </summary>
    Private Sub Buy_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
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
    ''' Stretches the last column to fill the list. The widths of all other columns are summed and
    ''' the last column gets the rest minus 20 pixels. For example, a list 800 wide with other
    ''' columns totalling 600 gives a last column 180 wide.
    ''' </summary>
    Private Sub Buy_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim I As Integer = 0
        Dim J As Integer = 0
        For I = 0 To Me.ListView1.Columns.Count - 2
            J = J + Me.ListView1.Columns.Item(I).Width
        Next
        Me.ListView1.Columns.Item(Me.ListView1.Columns.Count - 1).Width = Me.ListView1.Width - J - 20
    End Sub

    ''' <summary>
    ''' Same wiring as Buy_Activated, so the toolbar targets this form from its first display.
    ''' </summary>
    Private Sub Buy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
    '添加采购记录
    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        ' The previous dialog is disposed and a new BuyEdit is created, so no fields carry over
        ' from an earlier add or edit. The new order number is "B-" followed by GetTempID(). The
        ' list is not reloaded here.
        BuyTargetForm.Dispose()
        BuyTargetForm = New BuyEdit
        BuyTargetForm.OrderID.Text = "B-" + GetTempID()
        BuyTargetForm.ShowDialog()
    End Sub
    '刷新
    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Only arms the timer, so the reload happens on the next tick and always uses FillData's
        ' '未审' filter, even after 显示所有.
        Timer1.Enabled = True
    End Sub
    '删除采购记录
    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        ' The status is read from the table rather than from the list, so an approved record is
        ' refused even if the list is out of date. Single quotes in the order number are doubled
        ' before it goes into the SQL.
        If Trim(OperatData.GetUniqueValue("Select 状态 From 采购记录 Where 单号='" + Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") + "'")) = "已审" Then
            MsgBox("该记录已审核，无法删除！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If (MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "删除")) = MsgBoxResult.Yes Then
            Dim BuyPlace As String = Trim(ListView1.FocusedItem.Text & "")
            ' Detail rows are deleted first and their count is ignored, so a record with no detail
            ' rows can still be removed. Only the header delete's affected count decides success.
            OperatData.DeleteRecords("delete * from  采购配件材料 where 单号='" + Replace(Trim(BuyPlace), "'", "''") + "'")
            If OperatData.DeleteRecords("delete * from 采购记录 where 单号='" + Replace(Trim(BuyPlace), "'", "''") + "'") > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                ' After a successful delete, Edit and Delete are disabled because the focused row
                ' is gone, and the timer reloads the list.
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub
    '查找采购记录
    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click
        Dim BuyFindForm As BuyFind = New BuyFind
        ' Opened modally with this form as owner.
        BuyFindForm.ShowDialog(Me)
    End Sub
    '修改采购记录
    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        Dim ListItem As ListViewItem
        Dim DataRead As OleDbDataAdapter
        Dim I, J As Integer
        Dim DataTemp As DataSet
        Dim TempStr As String
        Dim SqlString As String
        ' Each edit starts from a fresh BuyEdit. IsAddRecord False and KeyString set to the stored
        ' 单号 let the dialog treat the save as a change to this record.
        BuyTargetForm.Dispose()
        BuyTargetForm = New BuyEdit
        SqlString = "select 单号,供应商编号,供应商名称,导购员 ,总额,已付,日期,说明 from 采购记录 Where 单号='" + Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") + "'"
        Dim DataReadToRecord As OleDbDataReader = OperatData.GetRecords(SqlString)
        If DataReadToRecord.Read() Then
            BuyTargetForm.OrderID.Text = DataReadToRecord("单号") & ""
            ' The stored value is added to the combo's items before Text is set, so the combo
            ' holds that value even if it was never in its list.
            BuyTargetForm.CmbProviderID.Items.Add(DataReadToRecord("供应商编号") & "")
            BuyTargetForm.CmbProviderID.Text = DataReadToRecord("供应商编号") & ""
            BuyTargetForm.ProviderName.Text = DataReadToRecord("供应商名称") & ""
            BuyTargetForm.CmbDutyMan.Items.Add(DataReadToRecord("导购员") & "")
            BuyTargetForm.CmbDutyMan.Text = DataReadToRecord("导购员") & ""
            BuyTargetForm.AllCount.Text = DataReadToRecord("总额") & ""
            BuyTargetForm.AlreadyGet.Text = DataReadToRecord("已付") & ""
            BuyTargetForm.DTHappen.Text = DataReadToRecord("日期") & ""
            BuyTargetForm.Explain.Text = DataReadToRecord("说明") & ""
            BuyTargetForm.IsAddRecord = False
            BuyTargetForm.KeyString = DataReadToRecord("单号") & ""
        Else
            ' If the record no longer exists, the reader is closed and no dialog opens.
            DataReadToRecord.Close()
            Exit Sub
        End If

        ' The detail query takes 单号 from the reader before Close, because the reader's fields
        ' cannot be read after it is closed.
        SqlString = "select 配件编号,配件名称,数量,单价,总额 from 采购配件材料 Where 单号='" & Replace(DataReadToRecord("单号") & "", "'", "''") & "'"
        DataReadToRecord.Close()
        Try
            DataRead = New OleDbDataAdapter(SqlString, Connection.Connect)
            DataTemp = New DataSet
            DataRead.Fill(DataTemp)
            BuyTargetForm.ListView1.Items.Clear()
            ' Detail rows get the same conversion as FillData. On a failure the message shows, but
            ' the dialog still opens with its header fields filled.
            For I = 0 To DataTemp.Tables(0).Rows.Count - 1
                TempStr = Trim(DataTemp.Tables(0).Rows(I).Item(0))
                ListItem = New ListViewItem(TempStr, I)
                For J = 1 To DataTemp.Tables(0).Columns.Count - 1
                    If DataTemp.Tables(0).Columns(J).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(DataTemp.Tables(0).Rows(I).Item(J) & "")) Then
                        ListItem.SubItems.Add(CDbl(DataTemp.Tables(0).Rows(I).Item(J) & ""))
                    Else
                        ListItem.SubItems.Add(Trim(DataTemp.Tables(0).Rows(I).Item(J) & ""))
                    End If
                Next
                BuyTargetForm.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListItem})
            Next
        Catch eee As Exception
            MsgBox("无法打开数据库！", vbInformation, " 连接数据库")
        End Try
        BuyTargetForm.ShowDialog(Me)
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' On right click, the context menu entries at indexes 1, 2, 4 and 8 follow whether a row
        ' is selected. These indexes depend on the item order set in the designer for
        ' ContextMenuStrip1.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                ContextMenuStrip1.Items(1).Enabled = True
                ContextMenuStrip1.Items(2).Enabled = True
                ContextMenuStrip1.Items(4).Enabled = True
                ContextMenuStrip1.Items(8).Enabled = True
            Else
                ContextMenuStrip1.Items(1).Enabled = False
                ContextMenuStrip1.Items(2).Enabled = False
                ContextMenuStrip1.Items(4).Enabled = False
                ContextMenuStrip1.Items(8).Enabled = False
            End If
        End If

        ' For any button, MainFrm's Delete and Edit tools follow the selection.
        If ListView1.SelectedItems.Count > 0 Then
            MainFrm.ToolDel.Enabled = True
            MainFrm.ToolEdit.Enabled = True
        Else
            MainFrm.ToolDel.Enabled = False
            MainFrm.ToolEdit.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        ' Item 1 is enabled before PerformClick so the click goes through even if an earlier right
        ' click disabled it.
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Items(1).Enabled = True
            ContextMenuStrip1.Items(1).PerformClick()
        End If
    End Sub

    Private Sub 审核CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 审核CToolStripMenuItem.Click
        ' Uses the item text without Trim, unlike the delete path.
        If Trim(OperatData.GetUniqueValue("Select 状态 From 采购记录 Where 单号='" + Replace(ListView1.FocusedItem.Text, "'", "''") + "'")) = "已审" Then
            MsgBox("该记录已审核！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If (MsgBox("审核后的信息将无法修改，您是否审核该记录并确认无误！", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示")) = MsgBoxResult.Yes Then
            ' On success, MainFrm.ToolMenuReFresh is clicked. After Load or Activated this is this
            ' form's refresh item, so the timer reloads and the approved row leaves the '未审' list.
            If OperatData.UpdateRecords("Update 采购记录 Set 状态='已审' Where 单号='" + Replace(ListView1.FocusedItem.Text, "'", "''") + "'") > 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("审核信息成功！", MsgBoxStyle.Information, "提示")
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        End If
    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        ' Opened modally with this form as owner.
        Dim BuyPrintform As PrintBuyCondition = New PrintBuyCondition
        BuyPrintform.ShowDialog(Me)
    End Sub

    Private Sub 显示所有AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示所有AToolStripMenuItem.Click
        ' Same load as FillData but without the status filter, so records of every status appear.
        ' The next refresh returns to the filtered list.
        Dim SqlString As String = "select 单号,供应商编号,供应商名称,导购员 ,总额,已付,日期,状态,说明 from 采购记录 "
        Dim ListItem As ListViewItem
        Dim DataRead As OleDbDataAdapter
        Dim I, J As Integer
        Dim DataTemp As DataSet
        Dim TempStr As String
        Try
            DataRead = New OleDbDataAdapter(SqlString, Connection.Connect)
            DataTemp = New DataSet
            DataRead.Fill(DataTemp)
            ListView1.Items.Clear()
            For I = 0 To DataTemp.Tables(0).Rows.Count - 1
                TempStr = Trim(DataTemp.Tables(0).Rows(I).Item(0))
                ListItem = New ListViewItem(TempStr, I)
                For J = 1 To DataTemp.Tables(0).Columns.Count - 1
                    If DataTemp.Tables(0).Columns(J).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(DataTemp.Tables(0).Rows(I).Item(J) & "")) Then
                        ListItem.SubItems.Add(CDbl(DataTemp.Tables(0).Rows(I).Item(J) & ""))
                    Else
                        ListItem.SubItems.Add(Trim(DataTemp.Tables(0).Rows(I).Item(J) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListItem})
            Next
        Catch eee As Exception
            MsgBox("无法打开数据库！", vbInformation, " 连接数据库")
        End Try
    End Sub

    Private Sub AllCount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllCount.TextChanged

    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        ' Fills this form's own fields from the focused record. When the record is not found, the
        ' fields keep their previous values. The reader is closed in both cases.
        If ListView1.SelectedItems.Count >= 1 Then
            Dim SqlString As String = "select 单号,供应商编号,供应商名称,导购员 ,总额,已付,日期,说明 from 采购记录 Where 单号='" + Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") + "'"
            Dim DataReadToRecord As OleDbDataReader = OperatData.GetRecords(SqlString)
            If DataReadToRecord.Read() Then
                OrderID.Text = DataReadToRecord("单号") & ""
                CmbProviderID.Text = DataReadToRecord("供应商编号") & ""
                ProviderName.Text = DataReadToRecord("供应商名称") & ""
                CmbDutyMan.Text = DataReadToRecord("导购员") & ""
                AllCount.Text = DataReadToRecord("总额") & ""
                AlreadyGet.Text = DataReadToRecord("已付") & ""
                DTHappen.Text = DataReadToRecord("日期") & ""
                Explain.Text = DataReadToRecord("说明") & ""
            End If
            DataReadToRecord.Close()
        End If
    End Sub

    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        ' Reuses the click handler so that moving through the list with the keyboard also updates
        ' the fields.
        ListView1_Click(sender, e)
    End Sub

    Private Sub ListView1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

End Class
