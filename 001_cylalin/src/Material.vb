' Lists the records of the 配件材料 table in ListView1, shows the full record of the selected row in
' this form's detail fields, and opens the edit, find and print forms. On Load and on each
' Activated event it hands its menu items, Timer1 and ListView1 to the shared fields of MainFrm,
' so the main toolbar drives this form. On FormClosed it sets those fields back to Nothing.
' Refresh and delete never reload directly: they enable Timer1, and its Tick runs FillData. Edit,
' delete and the detail view all find the record by the focused item's text, which is the 编号
' value.
Imports System.Data
Imports System.Data.OleDb

Public Class Material
    '数据库操作对象,主要用于访问数据库
    Private OperatData As New Wuming.Operation(Connection.Connect)

    ''' <summary>
    ''' Rebuilds ListView1 from scratch using seven columns. Column 0 becomes the item text and each
    ''' later column becomes a subitem in select order, so the ListView1 columns must follow the
    ''' same order. Any exception, from the connection or from a conversion, shows a single message
    ''' and leaves whatever rows were added before the failure.
    ''' </summary>
    Public Sub FillData()
        Dim Strsql As String, dataadapter As OleDb.OleDbDataAdapter, dataset As DataSet
        '连接数据库,获取数据
        Strsql = "select 编号,名称,品牌,型号 ,进价,售价,备注 from 配件材料"
        Dim i As Integer, j As Integer
        Dim item As ListViewItem
        Try
            dataadapter = New OleDb.OleDbDataAdapter(Strsql, Connection.Connect)
            dataset = New DataSet()
            dataadapter.Fill(dataset)

            ListView1.Items.Clear()

            For i = 0 To dataset.Tables(0).Rows.Count - 1
                ' Appending "" turns a DBNull into an empty string before CStr and Trim. The
                ' second argument sets the image index to the row number, so row 0 gets image 0.
                item = New ListViewItem(Trim(CStr(dataset.Tables(0).Rows(i)(0) & "")), i)
                For j = 1 To dataset.Tables(0).Columns.Count - 1
                    ' Number cells pass through CDbl, so a price stored as 12.50 shows as 12.5;
                    ' text such as a note "007" stays as written.
                    If dataset.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(CStr(dataset.Tables(0).Rows(i)(j) & ""))) = True Then
                        item.SubItems.Add(CDbl(dataset.Tables(0).Rows(i)(j) & ""))
                    Else
                        item.SubItems.Add(Trim(CStr(dataset.Tables(0).Rows(i)(j) & "")))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {item})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub
   
    ''' <summary>
    ''' Makes the same assignments as Material_Load each time the form gets focus, so MainFrm's
    ''' fields point at this form again. Delete and edit start disabled until ListView1_MouseUp sees
    ''' a selection.
    ''' </summary>
    Private Sub Material_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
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
    ''' Once the form has closed, MainFrm keeps no references to its controls, and all five toolbar
    ''' buttons are disabled.
    ''' </summary>
    Private Sub Material_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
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
    ''' Repeats the Activated assignments, so a change to one handler must also be made in the
    ''' other.
    ''' </summary>
    Private Sub Material_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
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
    ''' Timer1 starts enabled, so the first tick after the form opens switches it off and
    ''' fills the list, so each reload is one-shot; refresh and delete reload the list by
    ''' re-enabling it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turning the timer off before FillData means each enable gives exactly one reload.
        Timer1.Enabled = False
        FillData()
    End Sub

    ''' <summary>
    ''' Gives the last column whatever width the other columns leave, less 20. For example, a
    ''' 600-wide list whose other columns total 400 gets a last column of 180. At least one column
    ''' must exist.
    ''' </summary>
    Private Sub Material_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim i As Integer = 0 '初值
        Dim Width As Integer = 0 '固定宽度的总宽度
        For i = 0 To ListView1.Columns.Count - 2
            Width = Width + CInt(ListView1.Columns(i).Width)
        Next i
        ListView1.Columns(ListView1.Columns.Count - 1).Width = ListView1.Width - Width - 20 '自适应宽度
    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Items(1).PerformClick() '代表执行修改事件
        End If
    End Sub

    ''' <summary>
    ''' The new ID is "F-" followed by GetTempID's result. The dialog is modal and owned by this
    ''' form, and this handler does not reload the list afterwards.
    ''' </summary>
    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        Dim MaterialEditFrm As New MaterialEdit
        MaterialEditFrm.MaterialID.Text = "F-" & GetTempID()
        MaterialEditFrm.ShowDialog(Me)
    End Sub

    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        Dim Strsql As String
        Dim MaterialEditFrm As New MaterialEdit
        ' Doubling single quotes keeps an ID such as O'Ring a literal ('O''Ring'). This query adds
        ' 车型 and 单位, which the list does not show.
        Strsql = "select 编号,名称,品牌,型号,车型,单位 ,进价,售价,备注 from 配件材料 Where 编号='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Dim rc As OleDb.OleDbDataReader = OperatData.GetRecords(Strsql)
        ' If no row matches, the dialog opens with empty fields, and IsAddRecord and KeyString
        ' keep MaterialEdit's own defaults. KeyString keeps the ID as loaded.
        If rc.Read Then
            MaterialEditFrm.MaterialID.Text = rc!编号 & ""
            MaterialEditFrm.MaterialName.Text = rc!名称 & ""
            MaterialEditFrm.TradeMark.Text = rc!品牌 & ""
            MaterialEditFrm.Model.Text = rc!型号 & ""
            MaterialEditFrm.CmbCarType.Text = rc!车型 & ""
            MaterialEditFrm.CmbUnit.Text = rc!单位 & ""
            MaterialEditFrm.InPrice.Text = rc!进价 & ""
            MaterialEditFrm.OutPrice.Text = rc!售价 & ""
            MaterialEditFrm.Explain.Text = rc!备注 & ""
            MaterialEditFrm.IsAddRecord = False
            MaterialEditFrm.KeyString = rc!编号 & ""
        End If
        ' The reader is closed before the modal dialog, so it is not held open while the user
        ' edits.
        rc.Close()
        MaterialEditFrm.ShowDialog(Me)

    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "删除") = MsgBoxResult.Yes Then
            Dim s As String = ""
            s = Trim(ListView1.FocusedItem.Text & "")

            ' A positive return counts the deleted rows. On success the selected row no longer
            ' exists, so edit and delete are disabled and the timer is armed to reload the list.
            If OperatData.DeleteRecords("delete * from 配件材料 where 编号='" & Replace(s, "'", "''") & "'") > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Only arms the timer; the reload happens on its next tick.
        Timer1.Enabled = True
    End Sub

    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click
        Dim MaterialFindFrm As New MaterialFind
        MaterialFindFrm.ShowDialog()
    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        ' MaterialPrint must already hold an instance before the first click, because Dispose is
        ' called on it without a check.
        MaterialPrint.Dispose()
        MaterialPrint = New PrintMaterial
        MaterialPrint.Show()
    End Sub

    ''' <summary>
    ''' The detail fields are read again from the database instead of from the list row, which is
    ''' how 车型 and 单位 get filled. If no row is found, the fields keep their previous values.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Dim Strsql As String
        If ListView1.SelectedItems.Count >= 1 Then
            Strsql = "select 编号,名称,品牌,型号,车型,单位 ,进价,售价,备注 from 配件材料 Where 编号='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
            Dim rc As OleDb.OleDbDataReader = OperatData.GetRecords(Strsql)
            If rc.Read Then
                MaterialID.Text = rc!编号 & ""
                MaterialName.Text = rc!名称 & ""
                TradeMark.Text = rc!品牌 & ""
                Model.Text = rc!型号 & ""
                CmbCarType.Text = rc!车型 & ""
                CmbUnit.Text = rc!单位 & ""
                InPrice.Text = rc!进价 & ""
                OutPrice.Text = rc!售价 & ""
                Explain.Text = rc!备注 & ""
            End If
            rc.Close()
        End If

    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            ' The item is enabled first because PerformClick does nothing on a disabled item, and
            ' ListView1_MouseUp may have disabled it.
            ContextMenuStrip1.Items(1).Enabled = True
            ContextMenuStrip1.Items(1).PerformClick() '代表执行修改事件
        End If
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
    End Sub

    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        ' Sends key releases, such as arrow navigation, through the click handler so the detail
        ' fields follow the selection.
        Call ListView1_Click(sender, e)
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' Only a right click changes context menu items 1, 2 and 4. The toolbar's delete and edit
        ' buttons below follow the selection after any mouse button.
        If e.Button = MouseButtons.Right Then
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

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
    End Sub


End Class
