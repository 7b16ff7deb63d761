' Lists the rows of the 销售订单 table in ListView1 and shows the focused order's fields in the detail
' controls beside it. While the form is loaded or active, it hands its menu items, Timer1 and
' ListView1 to MainFrm, so the main toolbar acts on this form. Loading always goes through Timer1:
' refresh and delete only enable the timer, and its tick turns itself off and calls FillData. Add
' and edit replace the shared SaleOrderTargetForm with a new SaleOrderEdit dialog, and edit fills
' it from the database first. Approval moves an order and its material rows from the 销售订单 tables
' into the 销售记录 tables through OperatData, with every SQL value passed through SqlText.
Imports Wuming
Imports System.Data.OleDb
Public Class SaleOrder
    ''' <summary>
    ''' Built once per form from Access.Connection.Connect and used for every reader, single-value
    ''' lookup, update, insert and delete on this form.
    ''' </summary>
    Dim OperatData As New Operation(Access.Connection.Connect)

    ''' <summary>
    ''' The &amp; "" turns Nothing or DBNull into an empty string before CStr runs. Each single
    ''' quote is then doubled so the value can sit inside a quoted SQL literal, so O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal Value As Object) As String
        Return Replace(CStr(Value & ""), "'", "''")
    End Function

    ''' <summary>
    ''' Reads all orders into a DataSet and rebuilds ListView1. Column 0 (单号) becomes the item text,
    ''' and the row position is used as the image index. The other columns become subitems in SELECT
    ''' order, so the ListView columns must follow that order. On any exception a message is shown,
    ''' and whatever items were already added stay in the list.
    ''' </summary>
    Sub FillData()
        Dim SQLString As String = "select 单号,客户编号,客户名称,业务员 ,总额,已收,日期,状态,说明 from 销售订单"
        Try
            Dim AdapterRecord As New OleDbDataAdapter(SQLString, Access.Connection.Connect)
            Dim DataSetRecord As New DataSet
            AdapterRecord.Fill(DataSetRecord)
            ListView1.Items.Clear()
            For DataRows As Integer = 0 To DataSetRecord.Tables(0).Rows.Count - 1
                Dim ListViewItemMy As New ListViewItem(Trim(CStr(DataSetRecord.Tables(0).Rows(DataRows).Item(0))), DataRows)
                For DataColumns As Integer = 1 To DataSetRecord.Tables(0).Columns.Count - 1
                    ' A non-string column whose value reads as a number goes through CDbl, so a
                    ' decimal 12.50 is shown as 12.5. Strings, dates and empty values are shown as
                    ' trimmed text, because a date string fails IsNumeric.
                    If DataSetRecord.Tables(0).Columns(DataColumns).DataType IsNot GetType(String) AndAlso IsNumeric(Trim((DataSetRecord.Tables(0).Rows(DataRows)(DataColumns) & ""))) Then
                        ListViewItemMy.SubItems.Add(CStr(CDbl(DataSetRecord.Tables(0).Rows(DataRows)(DataColumns) & "")))
                    Else
                        ListViewItemMy.SubItems.Add(Trim(CStr(DataSetRecord.Tables(0).Rows(DataRows)(DataColumns) & "")))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {ListViewItemMy})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try

    End Sub
    ''' <summary>
    ''' The timer switches itself off and fills the list once. Refresh and delete start it
    ''' again to reload the list. It is enabled in the designer, so the first fill happens shortly
    ''' after the form opens.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turning the timer off first means each enable gives exactly one reload.
        Timer1.Enabled = False
        FillData()
    End Sub

    ''' <summary>
    ''' Runs each time this form gets focus, so with several child forms open the shared toolbar
    ''' targets the active one. Delete and edit start disabled until MouseUp finds a selection.
    ''' </summary>
    Private Sub SaleOrder_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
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
    ''' Clears every reference MainFrm holds to this form's menu items, timer and list, and disables
    ''' the toolbar buttons, so nothing points at the closed form's controls.
    ''' </summary>
    Private Sub SaleOrder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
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
    ''' The last column takes the width left over after the other columns, minus 20 pixels. For a
    ''' list 800 wide whose other columns add up to 600, the last column becomes 180. The form needs
    ''' at least one column here.
    ''' </summary>
    Private Sub SaleOrder_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim ColumnHeaderCount As Integer = 0
        Dim ListViewWidth As Integer = 0
        For ColumnHeaderCount = 0 To ListView1.Columns.Count - 2
            ListViewWidth += ListView1.Columns.Item(ColumnHeaderCount).Width
        Next
        ListView1.Columns.Item(ListView1.Columns.Count - 1).Width = ListView1.Width - ListViewWidth - 20
    End Sub

    ''' <summary>
    ''' Does the same registration as Activated, so MainFrm is wired up from the first showing of
    ''' the form.
    ''' </summary>
    Private Sub SaleOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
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
    ''' Looks up the focused item's 单号 and copies that row into the detail controls. The customer ID
    ''' is added to CmbGuestID when it is missing, so setting the Text can show it. The reader is
    ''' closed only when something was selected.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        If ListView1.SelectedItems.Count >= 1 Then
            Dim SQLString As String = "select 单号,客户编号,客户名称,业务员 ,总额,已收,日期,开单日期,说明 from 销售订单 Where 单号='" & SqlText(Trim(ListView1.FocusedItem.Text & "")) & "'"
            Dim RecordReader As OleDbDataReader = OperatData.GetRecords(SQLString)
            If RecordReader.Read Then
                OrderID.Text = RecordReader("单号") & ""
                If Not CmbGuestID.Items.Contains(RecordReader("客户编号") & "") Then CmbGuestID.Items.Add(RecordReader("客户编号") & "")
                CmbGuestID.Text = RecordReader("客户编号") & ""
                GuestName.Text = RecordReader("客户名称") & ""
                CmbDutyMan.Text = RecordReader("业务员") & ""
                AllCount.Text = RecordReader("总额") & ""
                AlreadyGet.Text = RecordReader("已收") & ""
                DTHappen.Text = RecordReader("日期") & ""
                DateTimePicker1.Text = RecordReader("开单日期") & ""
            End If
            RecordReader.Close()
        End If

    End Sub

    ''' <summary>
    ''' ContextMenuStrip1 items are toggled by fixed position (1, 2, 4 and 8), so reordering the
    ''' menu in the designer changes which items follow the selection. The toolbar delete and edit
    ''' buttons follow the selection on any mouse button.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If e.Button = MouseButtons.Right Then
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
        If ListView1.SelectedItems.Count > 0 Then
            MainFrm.ToolDel.Enabled = True
            MainFrm.ToolEdit.Enabled = True
        Else
            MainFrm.ToolDel.Enabled = False
            MainFrm.ToolEdit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Disposes the previous SaleOrderTargetForm before replacing it. The new order ID is "S-"
    ''' followed by the value from GetTempID, and the dialog is shown modally with this form as
    ''' owner.
    ''' </summary>
    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        SaleOrderTargetForm.Dispose()
        SaleOrderTargetForm = New SaleOrderEdit
        SaleOrderTargetForm.OrderID.Text = "S-" & GetTempID()
        SaleOrderTargetForm.ShowDialog(Me)
    End Sub

    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click
        Dim SaleFindForm As New SaleOrderFind
        SaleFindForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' A double-click enables whatever context menu item sits at index 1 and clicks it, so that
    ''' item doubles as the open action for a row.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Items(1).Enabled = True
            ContextMenuStrip1.Items(1).PerformClick()
        End If
    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Dim PrintSaleOrderConditionForm As New PrintSaleOrderCondition
        PrintSaleOrderConditionForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Stops early if 状态 is already 已审. After the user confirms, the order is marked 已审. If that
    ''' update touched a row, the order is copied into 销售记录 and removed from 销售订单. Its 销售订单材料 rows
    ''' are moved into 销售记录材料, and any 销售记录材料 rows already holding the same 单号 are deleted first, so
    ''' the copy does not add duplicates.
    ''' </summary>
    Private Sub 审核CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 审核CToolStripMenuItem.Click
        If Trim(OperatData.GetUniqueValue("Select 状态 From 销售订单 Where 单号='" & SqlText(ListView1.FocusedItem.Text) & "'")) = "已审" Then
            MsgBox("该记录已审核！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim UserCheck As MsgBoxResult = MsgBox("审核后的信息将无法修改，您是否审核该记录并确认无误！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示")
        If UserCheck = MsgBoxResult.Yes Then
            If OperatData.UpdateRecords("Update 销售订单 Set 状态='已审' Where 单号='" & SqlText(ListView1.FocusedItem.Text) & "'") > 0 Then
                Dim SQLString As String = "select 单号,客户编号,客户名称,业务员 ,总额,已收,日期,开单日期,说明 from 销售订单 Where 单号='" & SqlText(Trim(ListView1.FocusedItem.Text & "")) & "'"
                Dim RecordReader As OleDbDataReader = OperatData.GetRecords(SQLString)
                If RecordReader.Read Then
                    ' Text fields are quoted through SqlText, while 总额 and 已收 are placed unquoted
                    ' as numbers. The status is always written as 已审.
                    If OperatData.InsertRecords("insert into 销售记录 (单号,客户编号,客户名称,业务员,总额,已收,日期,状态,说明)  values ( '" & SqlText(RecordReader("单号")) & "','" & SqlText(RecordReader("客户编号")) & "','" & SqlText(RecordReader("客户名称")) & "','" & SqlText(RecordReader("业务员")) & "'," & RecordReader("总额") & "," & RecordReader("已收") & ",'" & SqlText(RecordReader("日期")) & "','" & "已审" & "','" & SqlText(RecordReader("说明")) & "')") Then
                        ' The order row is deleted while RecordReader is still positioned on it.
                        ' The later uses of RecordReader("单号") read the already-fetched current
                        ' row, and the materials are read from 销售订单材料, which this delete does not
                        ' touch.
                        OperatData.DeleteRecords("delete * from  销售订单 where 单号='" & SqlText(RecordReader("单号")) & "'")
                        OperatData.DeleteRecords("delete * from  销售记录材料 where 单号='" & SqlText(RecordReader("单号")) & "'")
                        Dim SqlOperation As String = "select 材料编号,材料名称,数量,折扣,单价,金额 from 销售订单材料 Where 单号='" & SqlText(RecordReader("单号")) & "'"
                        Dim OperationReader As OleDbDataReader = OperatData.GetRecords(SqlOperation)
                        While OperationReader.Read
                            OperatData.InsertRecords("Insert into 销售记录材料 (单号,材料编号,材料名称,数量,折扣,单价,金额) values ( '" & SqlText(RecordReader("单号")) & "','" & SqlText(OperationReader("材料编号")) & "','" & SqlText(OperationReader("材料名称")) & "'," & OperationReader("数量") & "," & OperationReader("折扣") & "," & OperationReader("单价") & "," & OperationReader("金额") & ")")
                        End While
                        OperationReader.Close()
                        OperatData.DeleteRecords("delete * from  销售订单材料 where 单号='" & SqlText(RecordReader("单号")) & "'")
                    End If
                End If
                RecordReader.Close()
                ' While this form is active, MainFrm.ToolMenuReFresh is this form's 刷新R item, so
                ' this enables Timer1 and the list reloads on the next tick.
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("审核信息成功！并成功转入销售库存！", MsgBoxStyle.Information, "提示")
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            Else
                MsgBox("审核信息失败！可能是由于记录已经被删除引起的！", MsgBoxStyle.Information, "提示")
            End If
            Exit Sub
        ElseIf UserCheck = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Only enables the timer; the actual reload happens in Timer1_Tick.
    ''' </summary>
    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a fresh edit dialog and fills it from the focused order. IsAddRecord is set to False
    ''' and KeyString keeps the loaded 单号. The stored customer and 业务员 values are added as combo
    ''' items, so their Text shows them. If no row is found, the method returns without showing the
    ''' dialog.
    ''' </summary>
    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        SaleOrderTargetForm.Dispose()
        SaleOrderTargetForm = New SaleOrderEdit
        Dim SQLString As String = "select 单号,客户编号,客户名称,业务员 ,总额,已收,日期,开单日期,说明 from 销售订单 Where 单号='" & SqlText(Trim(ListView1.FocusedItem.Text & "")) & "'"
        Dim RecordReader As OleDbDataReader = OperatData.GetRecords(SQLString)
        If RecordReader.Read Then
            SaleOrderTargetForm.OrderID.Text = RecordReader("单号") & ""
            SaleOrderTargetForm.CmbGuestID.Items.Add(RecordReader("客户编号") & "")
            SaleOrderTargetForm.CmbGuestID.Text = RecordReader("客户编号") & ""
            SaleOrderTargetForm.GuestName.Text = RecordReader("客户名称") & ""
            SaleOrderTargetForm.CmbDutyMan.Items.Add(RecordReader("业务员") & "")
            SaleOrderTargetForm.CmbDutyMan.Text = RecordReader("业务员") & ""
            SaleOrderTargetForm.AllCount.Text = RecordReader("总额") & ""
            SaleOrderTargetForm.AlreadyGet.Text = RecordReader("已收") & ""
            SaleOrderTargetForm.DTHappen.Text = RecordReader("日期") & ""
            SaleOrderTargetForm.DateTimePicker1.Text = RecordReader("开单日期") & ""
            SaleOrderTargetForm.Explain.Text = RecordReader("说明") & ""
            SaleOrderTargetForm.IsAddRecord = False
            SaleOrderTargetForm.KeyString = RecordReader("单号") & ""
        Else
            RecordReader.Close()
            Exit Sub
        End If

        ' The query is built before RecordReader.Close because it reads 单号 from the reader's
        ' current row, which is no longer available once the reader is closed.
        Dim SqlString2 As String = "select 材料编号,材料名称,数量,单价,金额 from 销售订单材料 Where 单号='" & SqlText(RecordReader("单号")) & "'"
        RecordReader.Close()
        Try
            Dim AdapterRecord As New OleDbDataAdapter(SqlString2, Access.Connection.Connect)
            Dim DataSetRecord As New DataSet
            AdapterRecord.Fill(DataSetRecord)
            SaleOrderTargetForm.ListView1.Items.Clear()
            ' Fills the dialog's material list with the same conversion as FillData. Column 0
            ' (材料编号) becomes the item text, and 材料名称, 数量, 单价 and 金额 become the subitems.
            For DataRows As Integer = 0 To DataSetRecord.Tables(0).Rows.Count - 1
                Dim ListViewItemMy As New ListViewItem(Trim(CStr(DataSetRecord.Tables(0).Rows(DataRows).Item(0))), DataRows)
                For DataColumns As Integer = 1 To DataSetRecord.Tables(0).Columns.Count - 1
                    If DataSetRecord.Tables(0).Columns(DataColumns).DataType IsNot GetType(String) AndAlso IsNumeric(Trim((DataSetRecord.Tables(0).Rows(DataRows)(DataColumns) & ""))) Then
                        ListViewItemMy.SubItems.Add(CStr(CDbl(DataSetRecord.Tables(0).Rows(DataRows)(DataColumns) & "")))
                    Else
                        ListViewItemMy.SubItems.Add(Trim(CStr(DataSetRecord.Tables(0).Rows(DataRows)(DataColumns) & "")))
                    End If
                Next
                SaleOrderTargetForm.ListView1.Items.AddRange(New ListViewItem() {ListViewItemMy})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
        SaleOrderTargetForm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Refuses to delete approved orders. Otherwise the material rows are deleted first, then the
    ''' order row. Only the row count from the order delete decides success, and a success triggers
    ''' a reload through Timer1.
    ''' </summary>
    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        If Trim(OperatData.GetUniqueValue("Select 状态 From 销售订单 Where 单号='" & SqlText(ListView1.FocusedItem.Text) & "'")) = "已审" Then
            MsgBox("该记录已审核，无法删除！", MsgBoxStyle.Information, "提示")
        Else
            Dim UserCheck As MsgBoxResult = MsgBox("确认要删除这条记录吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "删除")
            If UserCheck = MsgBoxResult.Cancel Or UserCheck = MsgBoxResult.No Then
                Exit Sub
            End If
            If UserCheck = MsgBoxResult.Ok Or UserCheck = MsgBoxResult.Yes Then
                Dim SQLString As String = SqlText(Trim(ListView1.FocusedItem.Text & ""))
                OperatData.DeleteRecords("delete * from  销售订单材料 where 单号='" & SQLString & "'")
                If OperatData.DeleteRecords("delete * from 销售订单 where 单号='" & SQLString & "'") > 0 Then
                    MainFrm.ToolDel.Enabled = False
                    MainFrm.ToolEdit.Enabled = False
                    Timer1.Enabled = True
                Else
                    MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
                    Exit Sub
                End If
            End If
        End If

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Reuses the click handler, so moving through the list with the keyboard also updates the
    ''' detail controls.
    ''' </summary>
    Private Sub ListView1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        Call ListView1_Click(sender, e)
    End Sub
End Class
