''' <summary>
''' Lists every part from 配件材料 in ListView1, works out purchased, sold and stock quantities for each
''' part, and writes those figures into the 库存输出 table. Work starts when the refresh item sets
''' Timer1 running: Timer1_Tick calls FillData to rebuild the rows, fills columns 4 to 6 with
''' aggregate queries through OperatData, rewrites 库存输出, then stops the timer so each refresh runs
''' once. Load and Activated hand this form's menu items, timer and list view to MainFrm, and
''' FormClosed takes them back. The print item opens PrintInWa.
''' </summary>
Public Class InWaMaterial
    ''' <summary>
    ''' Runs the single-value queries, the delete and the inserts in Timer1_Tick, on the same
    ''' connection that FillData's adapter uses.
    ''' </summary>
    Private OperatData As New Wuming.Operation(Access.Connection.Connect)
    ''' <summary>
    ''' Rebuilds ListView1 from scratch. Column 0, the part number, becomes the item text, using the
    ''' row index as image index, and the other selected columns become sub-items. On any failure it
    ''' stops Timer1 and reports that the database could not be opened.
    ''' </summary>
    Public Sub FillData()
        '程序说明：重载窗体
        Dim SqlStr, Str As String
        SqlStr = _
        "select 编号,名称,品牌,型号  from 配件材料"
        Try
            Dim ColumnAdapter As New OleDb.OleDbDataAdapter(SqlStr, Access.Connection.Connect)
            Dim ColumnDataSet As New DataSet
            ColumnAdapter.Fill(ColumnDataSet)
            Dim i, j As Integer
            ListView1.Items.Clear()
            For i = 0 To ColumnDataSet.Tables(0).Rows.Count - 1
                Str = Trim(ColumnDataSet.Tables(0).Rows(i).Item(0))
                Dim lvt As New ListViewItem(Str, i)
                For j = 1 To ColumnDataSet.Tables(0).Columns.Count - 1


                    ' Appending "" turns a DBNull into an empty string. Numeric values are added
                    ' as they are and text values are trimmed.
                    If IsNumeric(Trim(ColumnDataSet.Tables(0).Rows(i).Item(j) & "")) Then
                        lvt.SubItems.Add(ColumnDataSet.Tables(0).Rows(i).Item(j) & "")
                    Else
                        lvt.SubItems.Add(Trim(ColumnDataSet.Tables(0).Rows(i).Item(j) & ""))
                    End If
                Next
                ' These three blank sub-items make indices 4, 5 and 6 exist, so Timer1_Tick can
                ' write purchase, sales and stock figures into them.
                lvt.SubItems.Add(" ")
                lvt.SubItems.Add(" ")
                lvt.SubItems.Add(" ")
                ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvt})
            Next
        Catch eSqlStr As Exception
            Timer1.Enabled = False
            MsgBox("无法打开数据库！", vbInformation, " 连接数据库")
            Exit Sub
        End Try
    End Sub

    Private Function SqlText(ByVal value As String) As String
        ' Doubles single quotes so a value can sit inside a SQL literal, e.g. O'Ring becomes
        ' O''Ring.
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Registers this form with MainFrm each time it gains focus, so the shared toolbar drives this
    ''' form's menu items. Find is enabled here, while Load leaves it off.
    ''' </summary>
    Private Sub InWaMaterial_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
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

            .ToolAdd.Enabled = False
            .ToolDel.Enabled = False
            .ToolEdit.Enabled = False
            .ToolFind.Enabled = True
            .ToolPrint.Enabled = True


        End With
    End Sub
    ''' <summary>
    ''' Clears every reference handed to MainFrm so its toolbar no longer reaches this closed form,
    ''' and disables all five buttons.
    ''' </summary>
    Private Sub InWaMaterial_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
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
    ''' Makes the same registration as Activated, but with Find disabled.
    ''' </summary>
    Private Sub InWaMaterial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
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

            .ToolAdd.Enabled = False
            .ToolDel.Enabled = False
            .ToolEdit.Enabled = False
            .ToolFind.Enabled = False
            .ToolPrint.Enabled = True
        End With

    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i As Integer
        FillData()
        For i = 0 To ListView1.Items.Count - 1
            ' Net purchased equals purchases minus purchase returns for this part number. For
            ' example, 10 bought and 2 returned gives 8.
            ListView1.Items(i).SubItems(4).Text = Val(OperatData.GetUniqueValue("select sum(数量) ,配件编号 from 采购配件材料 where 配件编号='" & SqlText(ListView1.Items(i).SubItems(0).Text) & "' group by 配件编号")) - _
                                                  Val(OperatData.GetUniqueValue("select sum(数量) ,配件编号 from 采购退货配件材料 where 配件编号='" & SqlText(ListView1.Items(i).SubItems(0).Text) & "' group by 配件编号"))

            ' Net sold equals sales minus sales returns, matched on 材料编号. For example, 5 sold and
            ' 1 returned gives 4.
            ListView1.Items(i).SubItems(5).Text = Val(OperatData.GetUniqueValue("select sum(数量) ,材料编号 from 销售记录材料 where 材料编号='" & SqlText(ListView1.Items(i).SubItems(0).Text) & "' group by 材料编号")) - _
                                                  Val(OperatData.GetUniqueValue("select sum(数量) ,材料编号 from 销售退货记录材料 where 材料编号='" & SqlText(ListView1.Items(i).SubItems(0).Text) & "' group by 材料编号"))

            ' Stock is net purchased minus net sold. With the figures above, 8 - 4 gives 4.
            ListView1.Items(i).SubItems(6).Text = Val(ListView1.Items(i).SubItems(4).Text) - Val(ListView1.Items(i).SubItems(5).Text)

        Next
        ' Empties the table before reinserting, so it holds exactly the rows now in the list.
        OperatData.DeleteRecords("Delete * from 库存输出")
        For i = 0 To ListView1.Items.Count - 1
            ' Text columns are quoted and escaped. The three quantity columns are inserted as bare
            ' numbers.
            OperatData.InsertRecords("Insert into 库存输出 (配件编号,配件名称,品牌,型号,采购量,销售量,库存量) Values ( '" & SqlText(ListView1.Items(i).SubItems(0).Text) & "','" & SqlText(ListView1.Items(i).SubItems(1).Text) & "','" & SqlText(ListView1.Items(i).SubItems(2).Text) & "','" & SqlText(ListView1.Items(i).SubItems(3).Text) & "'," & ListView1.Items(i).SubItems(4).Text & "," & ListView1.Items(i).SubItems(5).Text & "," & ListView1.Items(i).SubItems(6).Text & ")")
        Next
        ' Stopping here means one refresh click produces a single recalculation.
        Timer1.Enabled = False
    End Sub
    Private Sub InWaMaterial_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim i, totalW As Integer
        totalW = 0
        For i = 0 To ListView1.Columns.Count - 2
            totalW = totalW + ListView1.Columns(i).Width
        Next
        ' Stretches the last column over the remaining width, keeping a 20-pixel margin. For
        ' example, a list 800 wide with other columns totalling 600 gives a last column of 180.
        ListView1.Columns(ListView1.Columns.Count - 1).Width = Me.ListView1.Width - totalW - 20
    End Sub
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Runs the second context-menu command, but only when an item is selected.
        If Me.ListView1.SelectedItems.Count > 0 Then Me.ContextMenuStrip1.Items(1).PerformClick()
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Only enables Timer1. The reload and recalculation happen on its next tick.
        Me.Timer1.Enabled = True
    End Sub

    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click

    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Dim Materialreport As New PrintInWa
        Materialreport.Show()
    End Sub
End Class
