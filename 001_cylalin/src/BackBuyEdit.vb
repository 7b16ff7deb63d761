''' <summary>
''' Edits a purchase-return record, either a new one or an existing one. Choosing a purchase order
''' fills the supplier, staff and total fields. Right-clicking a detail row lets the user type a
''' return unit price, which recomputes that row's total and the grand total. The save button first
''' checks the audit status and whether the number is unique. It then rewrites the detail rows in
''' 采购退货配件材料 through SaveMaterial, and only after that inserts or updates the header in 采购退货记录. All
''' queries go through the shared OperatData object and pass their text values through SqlText.
''' </summary>
Public Class BackBuyEdit
    ''' <summary>
    ''' Picks the branch in Button2_Click: True inserts a new header, False updates the existing
    ''' one.
    ''' </summary>
    Public IsAddRecord As Boolean = True
    ''' <summary>
    ''' The stored number of the record being edited. The status check, the header update's WHERE
    ''' and SaveMaterial's delete all key on it rather than on OrderID.
    ''' </summary>
    Public KeyString As String = ""
    ''' <summary>
    ''' One Operation object on the shared connection, used by every method in the form.
    ''' </summary>
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' This placeholder item means no purchase order has been picked yet.
        If OrderID.Text = "[浏览....]" Then
            MsgBox("请选择采购单！", MsgBoxStyle.Information, "提示")
            OrderID.Focus()
            Exit Sub
        End If
        ' A stored record marked 已审 closes the dialog without saving.
        If Trim(OperatData.GetUniqueValue("Select 状态 From 采购退货记录 Where 单号='" & SqlText(KeyString) & "'")) = "已审" Then
            MsgBox("该记录已审核，无法修改！", MsgBoxStyle.Information, "提示")
            Me.Close()
            Exit Sub
        End If
        If Trim(Me.OrderID.Text) = "" Then
            MsgBox("单号不能为空！", MsgBoxStyle.Information, "提示")
            Me.OrderID.Focus()
            Exit Sub
        End If
        If IsAddRecord = True Then
            ' Appending "" lets a Nothing result compare as text.
            If OperatData.GetUniqueValue("select 单号 from 采购退货记录 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) Then
                MsgBox("单已经退货，请重新选择！", MsgBoxStyle.Information, "提示")
                Me.OrderID.Focus()
                Exit Sub
            End If
            ' The detail rows are written before the header. The form closes only when
            ' InsertRecords returns True, and otherwise stays open.
            SaveMaterial()

            '插入采购退货记录
            If OperatData.InsertRecords("insert into 采购退货记录 (单号,供应商编号,供应商名称,退货员,总额,已收,日期,状态,说明 )  values ( '" & SqlText(Trim(OrderID.Text)) & "','" & SqlText(Trim(Me.CmbProviderID.Text)) & "','" & SqlText(Trim(ProviderName.Text)) & "','" & SqlText(Trim(CmbDutyMan.Text)) & "'," & Val(AllCount.Text) & "," & Val(AlreadyGet.Text) & ",'" & SqlText(Trim(DTHappen.Text)) & "','未审','" & SqlText(Trim(Explain.Text)) & "')") = True Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("采购退货成功！", MsgBoxStyle.Information, "提示")
                MainFrm.ToolMenuReFresh.PerformClick()
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        Else
            ' Keeping the same number skips the check. Only a changed number must be unused.
            If Trim(Me.OrderID.Text) <> Trim(Me.KeyString) And OperatData.GetUniqueValue("select 单号 from 采购退货记录 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) Then
                MsgBox("此单号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                Me.OrderID.Focus()
                Exit Sub
            End If
            ' In edit mode SaveMaterial deletes the details under the old KeyString and writes
            ' them under the new OrderID, so a renumbered record keeps its rows.
            SaveMaterial()
            '修改采购退货记录
            If OperatData.UpdateRecords("Update  采购退货记录 Set 单号='" & SqlText(Trim(OrderID.Text)) & "',供应商编号='" & SqlText(Trim(CmbProviderID.Text)) & "',供应商名称='" & SqlText(Trim(ProviderName.Text)) & "',退货员='" & SqlText(Trim(CmbDutyMan.Text)) & "',总额=" & Val(AllCount.Text) & ",已收=" & Val(AlreadyGet.Text) & ",日期='" & SqlText(Trim(DTHappen.Text)) & "',说明='" & SqlText(Trim(Explain.Text)) & "' Where 单号='" & SqlText(KeyString) & "'") > 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("修改采购退货成功！", MsgBoxStyle.Information, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Fills the staff list from 员工档案 and puts back whatever text the combo held before the list
    ''' was cleared.
    ''' </summary>
    Private Sub BackBuyEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DbHere As OleDb.OleDbDataReader
        DbHere = OperatData.GetRecords("select 姓名 from 员工档案 ")
        Dim DutyMan As String = Me.CmbDutyMan.Text
        Me.CmbDutyMan.Items.Clear()
        Do While DbHere.Read
            Me.CmbDutyMan.Items.Add(DbHere.Item("姓名"))
        Loop
        DbHere.Close()
        Me.CmbDutyMan.Text = DutyMan
    End Sub
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' Right-click enables the first menu item, the return-price editor, only while a row is
        ' selected. The KeyDown handler relies on this.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                Me.ContextMenuStrip1.Items(0).Enabled = True
            Else
                Me.ContextMenuStrip1.Items(0).Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Replaces the whole detail set with one row per ListView item. Columns 0–4 map to code, name,
    ''' quantity, unit price and line total.
    ''' </summary>
    Public Sub SaveMaterial()
        '先删除，再添加
        OperatData.DeleteRecords("delete * from  采购退货配件材料 where 单号='" & SqlText(Trim(KeyString)) & "'")
        Dim i As Integer = 0
        '存储材料
        For i = 0 To ListView1.Items.Count - 1
            OperatData.InsertRecords("Insert into 采购退货配件材料 (单号,配件编号,配件名称,数量,单价,总额) values ( '" & SqlText(Trim(OrderID.Text)) & "','" & SqlText(Trim(ListView1.Items(i).SubItems(0).Text.ToString)) & "','" & SqlText(Trim(ListView1.Items(i).SubItems(1).Text.ToString)) & "'," & Val(ListView1.Items(i).SubItems(2).Text.ToString) & "," & Val(ListView1.Items(i).SubItems(3).Text.ToString) & "," & Val(ListView1.Items(i).SubItems(4).Text.ToString) & ")")
        Next
    End Sub

    ''' <summary>
    ''' Picking the placeholder opens the purchase list as a modal dialog. Any other non-blank
    ''' number pulls its fields from 采购记录 with one query per field.
    ''' </summary>
    Private Sub OrderID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderID.SelectedIndexChanged
        If Me.OrderID.Text = "[浏览....]" Then
            Dim BuyList As New BuyListForBackBuy
            BuyList.ShowDialog()
        Else
            If Trim(Me.OrderID.Text) = "" Then
                Exit Sub
            End If
            ' The purchase record's 导购员 becomes the default return staff member.
            Me.CmbDutyMan.Text = OperatData.GetUniqueValue("select 导购员 from 采购记录 Where 单号='" & SqlText(Trim(Me.OrderID.Text)) & "'")
            Me.CmbProviderID.Text = OperatData.GetUniqueValue("select 供应商编号 from 采购记录 Where 单号='" & SqlText(Trim(Me.OrderID.Text)) & "'")
            Me.ProviderName.Text = OperatData.GetUniqueValue("select 供应商名称 from 采购记录 Where 单号='" & SqlText(Trim(Me.OrderID.Text)) & "'")
            ' The purchase order total is the starting value until a return price is edited.
            Me.AllCount.Text = Val(OperatData.GetUniqueValue("select 总额 from 采购记录 Where 单号='" & SqlText(Trim(Me.OrderID.Text)) & "'"))
        End If
    End Sub


    ''' <summary>
    ''' Clears the prompt text so the typed price replaces it.
    ''' </summary>
    Private Sub 退货价ToolStripMenuItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 退货价ToolStripMenuItem.GotFocus
        退货价ToolStripMenuItem.Text = ""
    End Sub

    Private Sub 退货价ToolStripMenuItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 退货价ToolStripMenuItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' FocusedItem is the row under the menu. The menu entry is enabled only while a row is
            ' selected.
            Me.ListView1.FocusedItem.SubItems.Item(3).Text = Val(退货价ToolStripMenuItem.Text)
            ' Column 2 holds the quantity. For example, price 12.5 with quantity 4 gives 50. A
            ' non-numeric quantity throws here.
            Me.ListView1.FocusedItem.SubItems.Item(4).Text = Val(退货价ToolStripMenuItem.Text) * Me.ListView1.FocusedItem.SubItems.Item(2).Text
            退货价ToolStripMenuItem.Text = "修改退货单价回车确认"
            ' Hides the menu after Enter so the edited row is visible again.
            Me.ContextMenuStrip1.Hide()
            '计算合计
            Dim discount As Double = 0
            Dim i As Integer = 0
            For i = 0 To Me.ListView1.Items.Count - 1
                discount = discount + Val(Me.ListView1.Items(i).SubItems(4).Text)
            Next
            ' LabDiscount counts in tenths, and only values strictly between 0 and 10 apply. For
            ' example, 8 on a sum of 500 gives 500 * 8 / 10 = 400. The blank default text reads as
            ' 0, so the total stays undiscounted.
            If Val(LabDiscount.Text) + 0 > 0 And Val(LabDiscount.Text) + 0 < 10 Then
                AllCount.Text = discount * (Val(LabDiscount.Text) + 0) / 10
            Else
                AllCount.Text = discount
            End If
        End If
    End Sub

    Private Sub 退货价ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退货价ToolStripMenuItem.Click

    End Sub

    '转义 SQL 字符串中的单引号
    Private Function SqlText(ByVal Value As String) As String
        ' Doubles quotes, so O'Neil becomes O''Neil.
        Return Replace(Value & "", "'", "''")
    End Function
End Class
