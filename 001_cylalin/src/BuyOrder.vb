Imports System.Data.OleDb
Imports Wuming

Public Class BuyOrder
    Private OperatData As New Operation(Connection.Connect)

    ' 转义 SQL 字符串中的单引号。
    Private Function SqlText(ByVal Value As Object) As String
        Return CStr(Value & "").Replace("'", "''")
    End Function

    ' 加载采购订单表
    Public Sub FillData()
        Dim SqlString As String = "select 单号,供应商编号,供应商名称,导购员 ,总额,已付,日期,状态,说明 from 采购订单 Where 状态='未审'"
        Try
            Dim DataAdapter As New OleDbDataAdapter(SqlString, Connection.Connect)
            Dim DataSet As New DataSet
            DataAdapter.Fill(DataSet)
            ListView1.Items.Clear()

            For Row As Integer = 0 To DataSet.Tables(0).Rows.Count - 1
                Dim TempOrderID = Trim(DataSet.Tables(0).Rows(Row).Item(0))
                Dim ListViewItemTemp As New ListViewItem(TempOrderID, Row)
                For Column As Integer = 1 To DataSet.Tables(0).Columns.Count - 1
                    If DataSet.Tables(0).Columns(Column).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(DataSet.Tables(0).Rows(Row).Item(Column) & "")) Then
                        ListViewItemTemp.SubItems.Add(CDbl(DataSet.Tables(0).Rows(Row).Item(Column) & ""))
                    Else
                        ListViewItemTemp.SubItems.Add(Trim(DataSet.Tables(0).Rows(Row).Item(Column) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {ListViewItemTemp})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
            Exit Sub
        End Try
    End Sub

    ' 加载采购订单表。
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Call FillData()
    End Sub
    ' 激活窗体和当窗体重新得到焦点时，更新工具栏状态。
    Private Sub BuyOrder_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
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
    ' 窗体大小改变时自动调整listview中最后一列的宽度。
    Private Sub BuyOrder_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim ColWidth As Integer = 0
        Dim ColViewWidth As Integer = 0
        For j As Integer = 0 To ListView1.Columns.Count - 2
            ColViewWidth = ColViewWidth + ListView1.Columns(j).Width
        Next
        ListView1.Columns(ListView1.Columns.Count - 1).Width = ListView1.Width - ColViewWidth - 20
    End Sub
    ' 加载事件：更新工具栏按钮状态
    Private Sub BuyOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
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
    ' 添加采购订单。
    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        BuyOrderTargetForm.Dispose()
        BuyOrderTargetForm = New DTGetOrder
        BuyOrderTargetForm.OrderID.Text = "B-" + GetTempID()
        BuyOrderTargetForm.ShowDialog(Me)
    End Sub
    ' 刷新
    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        Timer1.Enabled = True
    End Sub
    ' 删除采购订单。
    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        If Trim(OperatData.GetUniqueValue("Select 状态 From 采购订单 Where 单号='" & SqlText(Trim(ListView1.FocusedItem.Text & "")) & "'")) = "已审" Then
            MsgBox("该记录已审核，无法删除！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "删除") = MsgBoxResult.Yes Then
            Dim TempOrderID As String = Trim(ListView1.FocusedItem.Text & "")
            OperatData.DeleteRecords("delete * from  采购订单材料 where 单号='" & SqlText(TempOrderID) & "'")
            If OperatData.DeleteRecords("delete * from 采购订单 where 单号='" & SqlText(TempOrderID) & "'") > 0 Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub
    ' 查找单据
    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click
        Dim CheckConditionForm As New BuyOrderFind
        CheckConditionForm.ShowDialog()
    End Sub

    ' 修改单据
    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        BuyOrderTargetForm.Dispose()
        BuyOrderTargetForm = New DTGetOrder
        ' 获取采购订单表
        Dim SqlStringSelect As String = "select 单号,供应商编号,供应商名称,导购员 ,总额,已付,开单日期,日期,说明 from 采购订单 Where 单号='" & SqlText(Trim(ListView1.FocusedItem.Text & "")) & "'"
        Dim RecordReader As OleDbDataReader = OperatData.GetRecords(SqlStringSelect)
        If RecordReader.Read() Then
            BuyOrderTargetForm.OrderID.Text = RecordReader.Item("单号") & ""
            BuyOrderTargetForm.CmbProviderID.Items.Add(RecordReader.Item("供应商编号") & "")
            BuyOrderTargetForm.CmbProviderID.Text = RecordReader.Item("供应商编号") & ""
            BuyOrderTargetForm.ProviderName.Text = RecordReader.Item("供应商名称") & ""
            BuyOrderTargetForm.CmbDutyMan.Items.Add(RecordReader.Item("导购员") & "")
            BuyOrderTargetForm.CmbDutyMan.Text = RecordReader.Item("导购员") & ""
            BuyOrderTargetForm.AllCount.Text = RecordReader.Item("总额") & ""
            BuyOrderTargetForm.AlreadyGet.Text = RecordReader.Item("已付") & ""
            BuyOrderTargetForm.DTHappen.Text = RecordReader.Item("日期") & ""
            BuyOrderTargetForm.DateTimePicker1.Text = RecordReader.Item("开单日期")
            BuyOrderTargetForm.Explain.Text = RecordReader.Item("说明") & ""
            BuyOrderTargetForm.IsAddRecord = False
            BuyOrderTargetForm.KeyString = RecordReader.Item("单号") & ""
        Else
            RecordReader.Close()
            Exit Sub
        End If

        ' 获取采购订单材料表。
        Dim SqlStringSelectRecord As String = "select 配件编号,配件名称,数量,单价,总额 from 采购订单材料 Where 单号='" & SqlText(RecordReader.Item("单号")) & "'"
        RecordReader.Close()
        Try
            Dim AdapterMaterialRecord As New OleDbDataAdapter(SqlStringSelectRecord, Connection.Connect)
            Dim DataSetMaterialRecord As New DataSet
            AdapterMaterialRecord.Fill(DataSetMaterialRecord)
            BuyOrderTargetForm.ListView1.Items.Clear()

            For Row As Integer = 0 To DataSetMaterialRecord.Tables(0).Rows.Count - 1
                Dim TempOrderID = Trim(DataSetMaterialRecord.Tables(0).Rows(Row).Item(0))
                Dim ListViewItemTemp As New ListViewItem(TempOrderID, Row)
                For Column As Integer = 1 To DataSetMaterialRecord.Tables(0).Columns.Count - 1
                    If DataSetMaterialRecord.Tables(0).Columns(Column).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(DataSetMaterialRecord.Tables(0).Rows(Row).Item(Column) & "")) Then
                        ListViewItemTemp.SubItems.Add(CDbl(DataSetMaterialRecord.Tables(0).Rows(Row).Item(Column) & ""))
                    Else
                        ListViewItemTemp.SubItems.Add(Trim(DataSetMaterialRecord.Tables(0).Rows(Row).Item(Column) & ""))
                    End If
                Next
                BuyOrderTargetForm.ListView1.Items.AddRange(New ListViewItem() {ListViewItemTemp})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
        BuyOrderTargetForm.ShowDialog(Me)
    End Sub
    ' 显示选中订单的详细信息。
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        If ListView1.SelectedItems.Count < 1 Then
            Exit Sub
        End If
        Dim SqlStringSelect As String = "select 单号,供应商编号,供应商名称,导购员 ,总额,已付,开单日期,日期,说明 from 采购订单 Where 单号='" & SqlText(Trim(ListView1.FocusedItem.Text & "")) & "'"
        Dim RecordReader As OleDbDataReader = OperatData.GetRecords(SqlStringSelect)
        If RecordReader.Read() Then
            OrderID.Text = RecordReader.Item("单号") & ""
            CmbProviderID.Text = RecordReader.Item("供应商编号") & ""
            ProviderName.Text = RecordReader.Item("供应商名称") & ""
            CmbDutyMan.Text = RecordReader.Item("导购员") & ""
            AllCount.Text = RecordReader.Item("总额") & ""
            DTHappen.Text = RecordReader.Item("日期") & ""
            DateTimePicker1.Text = RecordReader.Item("开单日期")
            Explain.Text = RecordReader.Item("说明") & ""
        End If
        RecordReader.Close()
    End Sub
    ' 加载listview右键扩展菜单。
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                ContextMenuStrip1.Items.Item(1).Enabled = True
                ContextMenuStrip1.Items.Item(2).Enabled = True
                ContextMenuStrip1.Items.Item(4).Enabled = True
                ContextMenuStrip1.Items.Item(8).Enabled = True
            Else
                ContextMenuStrip1.Items.Item(1).Enabled = False
                ContextMenuStrip1.Items.Item(2).Enabled = False
                ContextMenuStrip1.Items.Item(4).Enabled = False
                ContextMenuStrip1.Items.Item(8).Enabled = False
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

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
    ' 双击listview。
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Items.Item(1).Enabled = True
            ContextMenuStrip1.Items.Item(1).PerformClick()
        End If
    End Sub
    ' 审核采购订单
    Private Sub 审核CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 审核CToolStripMenuItem.Click
        If Trim(OperatData.GetUniqueValue("Select 状态 From 采购订单 Where 单号='" & SqlText(ListView1.FocusedItem.Text) & "'")) = "已审" Then
            MsgBox("该记录已审核！", MsgBoxStyle.Information, "提示")
        ElseIf MsgBox("审核后的信息将无法修改，您是否审核该记录并确认无误！", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            If OperatData.UpdateRecords("Update 采购订单 Set 状态='已审' Where 单号='" & SqlText(ListView1.FocusedItem.Text) & "'") > 0 Then
                Dim SqlStringSelect As String = "select 单号,供应商编号,供应商名称,导购员 ,总额,已付,开单日期,日期,说明 from 采购订单 Where 单号='" & SqlText(Trim(ListView1.FocusedItem.Text & "")) & "'"
                Dim RecordReader As OleDbDataReader = OperatData.GetRecords(SqlStringSelect)
                OperatData.DeleteRecords("delete * from  采购记录 where 单号='" & SqlText(Trim(ListView1.FocusedItem.Text & "")) & "'")
                ' 修改采购记录库存 
                If RecordReader.Read() Then
                    If OperatData.InsertRecords("insert into 采购记录 (单号,供应商编号,供应商名称,导购员,总额,已付,日期,状态,说明 )  " & "values ( '" & SqlText(RecordReader.Item("单号")) & "','" & SqlText(RecordReader.Item("供应商编号")) & "','" & SqlText(RecordReader.Item("供应商名称")) & "','" & SqlText(RecordReader.Item("导购员")) & "'," & RecordReader.Item("总额") & "" & "," & RecordReader.Item("已付") & "" & ",'" & SqlText(RecordReader.Item("日期")) & "','" & "已审" & "','" & SqlText(RecordReader.Item("说明")) & "')") Then
                        OperatData.DeleteRecords("delete * from  采购订单 where 单号='" & SqlText(Trim(ListView1.FocusedItem.Text & "")) & "'")
                        '获取入数据库 配件记录
                        Dim SqlStringSelectMaterialRecord As String = "select 配件编号,配件名称,数量,单价,总额 from 采购订单材料 Where 单号='" & SqlText(RecordReader.Item("单号")) & "'"
                        Dim ReadMaterialRecord As OleDbDataReader = OperatData.GetRecords(SqlStringSelectMaterialRecord)
                        OperatData.DeleteRecords("delete * from  采购配件材料 where 单号='" & SqlText(RecordReader.Item("单号")) & "'")
                        Do While ReadMaterialRecord.Read()
                            OperatData.InsertRecords("Insert into 采购配件材料 (单号,配件编号,配件名称,数量,单价,总额)" & " values ( '" & SqlText(RecordReader.Item("单号")) & "','" & SqlText(ReadMaterialRecord.Item("配件编号")) & "','" & SqlText(ReadMaterialRecord.Item("配件名称")) & "'," & ReadMaterialRecord.Item("数量") & "," & ReadMaterialRecord.Item("单价") & "," & ReadMaterialRecord.Item("总额") & "" & ")")
                        Loop
                        ReadMaterialRecord.Close()
                        OperatData.DeleteRecords("delete * from  采购订单材料 where 单号='" & SqlText(RecordReader.Item("单号")) & "'")
                    End If
                End If
                RecordReader.Close()
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("审核信息成功！并成功的转入采购库存！", MsgBoxStyle.Information, "提示")
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            Else
                MsgBox("审核信息失败！", MsgBoxStyle.Information, "提示")
            End If
        Else

        End If
    End Sub
    ' 打印采购订单
    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Dim CheckConditionForm As New PrintBuyOrderCondition
        CheckConditionForm.ShowDialog()
    End Sub
    ' 关闭时不使用工具栏
    Private Sub BuyOrder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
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

    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        Call ListView1_Click(sender, e)
    End Sub

    Private Sub 显示全部AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示全部AToolStripMenuItem.Click
        Dim SqlString As String = "select 单号,供应商编号,供应商名称,导购员 ,总额,已付,日期,状态,说明 from 采购订单 Where 1=1 "
        Try
            Dim DataAdapter As New OleDbDataAdapter(SqlString, Connection.Connect)
            Dim DataSet As New DataSet
            DataAdapter.Fill(DataSet)
            ListView1.Items.Clear()

            For Row As Integer = 0 To DataSet.Tables(0).Rows.Count - 1
                Dim TempOrderID = Trim(DataSet.Tables(0).Rows(Row).Item(0))
                Dim ListViewItemTemp As New ListViewItem(TempOrderID, Row)
                For Column As Integer = 1 To DataSet.Tables(0).Columns.Count - 1
                    If DataSet.Tables(0).Columns(Column).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(DataSet.Tables(0).Rows(Row).Item(Column) & "")) Then
                        ListViewItemTemp.SubItems.Add(CDbl(DataSet.Tables(0).Rows(Row).Item(Column) & ""))
                    Else
                        ListViewItemTemp.SubItems.Add(Trim(DataSet.Tables(0).Rows(Row).Item(Column) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {ListViewItemTemp})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
            Exit Sub
        End Try
    End Sub
End Class
