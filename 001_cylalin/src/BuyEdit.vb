''' <summary>
''' Dialog for adding or editing one purchase record (采购记录) and its material lines (采购配件材料), with
''' the lines held in ListView1 as columns 0 to 4: code, name, quantity, unit price and line amount.
''' The public IsAddRecord and KeyString fields pick insert or update mode and identify the stored
''' record. Saving checks review status and the order number, then calls SaveMaterial to rewrite the
''' lines before writing the header row. Deleting a line, editing a quantity or price, and changing
''' the provider each re-sum column 4 into AllCount. Only the provider handler applies the
''' LabDiscount factor.
''' </summary>
Public Class BuyEdit
    ''' <summary>
    ''' True makes the save button insert a new record; False makes it update the row whose 单号
    ''' equals KeyString.
    ''' </summary>
    Public IsAddRecord As Boolean = True
    ''' <summary>
    ''' Old order number of the record being edited; the status check, the header update's Where and
    ''' the line delete in SaveMaterial all key on it, not on the typed OrderID.
    ''' </summary>
    Public KeyString As String = ""
    ''' <summary>
    ''' Shared data helper that runs every query on this form.
    ''' </summary>
    Private OperatData As New Wuming.Operation(Access.Connection.Connect)

    ''' <summary>
    ''' Doubles single quotes so text can sit inside a quoted SQL literal, e.g. a'b becomes a''b.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    '保存按钮  添加／修改
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Runs in both modes: if the stored record is marked 已审, the form closes without saving
        ' anything.
        If Trim(OperatData.GetUniqueValue("Select 状态 From 采购记录 Where 单号='" & SqlText(KeyString) & "'")) = "已审" Then
            MsgBox("该记录已审核，无法修改！", MsgBoxStyle.Information, "提示")
            Me.Close()
            Exit Sub
        End If

        If Trim(OrderID.Text) = "" Then
            MsgBox("单号不能为空！", MsgBoxStyle.Information, "提示")
            OrderID.Focus()
            Exit Sub
        End If

        If IsAddRecord = True Then
            ' A new number is rejected if it already exists in either 采购记录 or 采购订单. Appending ""
            ' turns the lookup result into text before it is compared.
            If OperatData.GetUniqueValue("select 单号 from 采购记录 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) Or OperatData.GetUniqueValue("select 单号 from 采购订单 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) Then
                MsgBox("此单号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                OrderID.Focus()
                Exit Sub
            End If
            ' Lines are written first, under the typed order number.
            SaveMaterial()
            ' New records always start as 未审, the status the check above reads later. Val turns
            ' non-numeric total or paid text into 0.
            Dim insertbool As Boolean = OperatData.InsertRecords("insert into 采购记录 (单号,供应商编号,供应商名称,导购员,总额,已付,日期,状态,说明 ) " & _
                " values ( '" & SqlText(Trim(OrderID.Text)) & "','" & SqlText(Trim(CmbProviderID.Text)) & "','" & SqlText(Trim(ProviderName.Text)) & _
                "','" & SqlText(Trim(CmbDutyMan.Text)) & "'," & Val(AllCount.Text) & "," & Val(AlreadyGet.Text) & ",'" & SqlText(Trim(DTHappen.Text)) & "','未审','" & SqlText(Trim(Explain.Text)) & "')")
            If insertbool Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("添加采购记录成功！", MsgBoxStyle.Information, "提示")
                MainFrm.ToolMenuReFresh.PerformClick()
                Me.Close()
                ' Main form's delete and edit tools are left disabled after each successful save.
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        Else
            ' Editing skips the duplicate check when the number is unchanged. Example: saving B001
            ' as B001 passes; renaming it to B002, which exists in 采购订单, is rejected.
            If Trim(OrderID.Text) <> Trim(KeyString) And (OperatData.GetUniqueValue("select 单号 from 采购记录 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) Or OperatData.GetUniqueValue("select 单号 from 采购订单 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text)) Then
                MsgBox("此单号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                OrderID.Focus()
                Exit Sub
            End If
            SaveMaterial()
            ' Matching on KeyString lets a rename rewrite the key itself. 状态 is not set, so the
            ' status is kept. Success needs at least one affected row.
            If OperatData.UpdateRecords("Update  采购记录 " & _
                    " Set 单号='" & SqlText(Trim(OrderID.Text)) & "',供应商编号='" & SqlText(Trim(CmbProviderID.Text)) & "',供应商名称='" & SqlText(Trim(ProviderName.Text)) & "',导购员='" & SqlText(Trim(CmbDutyMan.Text)) & "',总额=" & Val(AllCount.Text) & ",已付=" & Val(AlreadyGet.Text) & ",日期='" & SqlText(Trim(DTHappen.Text)) & "',说明='" & SqlText(Trim(Explain.Text)) & "' Where 单号='" & SqlText(KeyString) & "'") > 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("修改采购信息成功！", MsgBoxStyle.Information, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the staff combo from 员工档案 and puts back any text it held before loading.
    ''' </summary>
    Private Sub BuyEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dr As OleDb.OleDbDataReader = OperatData.GetRecords("select 姓名 from 员工档案 ")
        Dim DutyMan As String = CmbDutyMan.Text
        CmbDutyMan.Items.Clear()
        Do While dr.Read()
            CmbDutyMan.Items.Add(dr("姓名"))
        Loop
        dr.Close()
        CmbDutyMan.Text = DutyMan
    End Sub
    ' 浏览
    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse.Click
        Dim buyMaterialForSelect As New BuyMaterialListForSelect
        buyMaterialForSelect.ShowDialog()
    End Sub
    ' 删除
    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        If ListView1.SelectedItems().Count = 0 Then
            MsgBox("请选择要删除的目标项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Removes the focused row, then re-sums the line amounts with no discount applied.
        ListView1.FocusedItem.Remove()
        Dim allCostss As Double = 0
        For i As Integer = 0 To ListView1.Items.Count - 1 Step 1
            ' Column 4 is the line total.
            allCostss += Val(ListView1.Items(i).SubItems(4).Text)
        Next
        AllCount.Text = allCostss
    End Sub
    ' 添加
    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        ' Adding a line goes through the same selection dialog as the Browse button.
        Browse.PerformClick()
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' On right click, menu item 1 is enabled only while a row is selected.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedItems().Count > 0 Then
                ContextMenuStrip1.Items(1).Enabled = True
            Else
                ContextMenuStrip1.Items(1).Enabled = False
            End If
        End If
    End Sub

    Private Sub CmbGuestID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbProviderID.SelectedIndexChanged
        ' [浏览....] opens the provider picker; [临时供应商] clears the provider name.
        If CmbProviderID.Text = "[浏览....]" Then
            Dim buyMaterialProviderForSelect As New BuyMaterialProviderForSelect
            buyMaterialProviderForSelect.ShowDialog()
        ElseIf CmbProviderID.Text = "[临时供应商]" Then
            ProviderName.Text = ""
        End If

        ' If the picker left the browse entry in place, the combo falls back to [临时供应商].
        If CmbProviderID.Text = "[浏览....]" Then
            CmbProviderID.Text = "[临时供应商]"
        End If

        Dim allCostss1 As Double = 0
        For i As Integer = 0 To ListView1.Items.Count - 1 Step 1
            allCostss1 += Val(ListView1.Items(i).SubItems(4).Text)
        Next

        ' A discount strictly between 0 and 10 scales the sum by discount/10. Example: lines
        ' totalling 200 with discount 8 give 160; discount 0 or 10 leaves 200.
        If Val(LabDiscount.Text) + 0 > 0 And Val(LabDiscount.Text) + 0 < 10 Then
            AllCount.Text = allCostss1 * (Val(LabDiscount.Text) + 0) / 10
        Else
            AllCount.Text = allCostss1
        End If
    End Sub

    ''' <summary>
    ''' Deletes the lines stored under KeyString, then inserts one row per ListView line under
    ''' OrderID, so a renamed order moves its lines to the new number. Val turns non-numeric cells
    ''' into 0.
    ''' </summary>
    Public Sub SaveMaterial()
        ' 存储单元采购材料
        OperatData.DeleteRecords("delete * from  采购配件材料 where 单号='" & SqlText(Trim(KeyString)) & "'")
        For i = 0 To ListView1.Items.Count - 1 Step 1
            OperatData.InsertRecords("Insert into 采购配件材料 (单号,配件编号,配件名称,数量,单价,总额) values ( '" & _
            SqlText(Trim(OrderID.Text)) & "','" & SqlText(Trim(ListView1.Items(i).SubItems(0).Text.ToString)) & "','" & _
            SqlText(Trim(ListView1.Items(i).SubItems(1).Text.ToString)) & "'," & _
            Val(ListView1.Items(i).SubItems(2).Text.ToString) & "," & Val(ListView1.Items(i).SubItems(3).Text.ToString) & "," & Val(ListView1.Items(i).SubItems(4).Text.ToString) & ")")
        Next
    End Sub


    Private Sub 数量NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数量NToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Clears the prompt text so the user can type a value straight into the menu item.
    ''' </summary>
    Private Sub 数量NToolStripMenuItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 数量NToolStripMenuItem.GotFocus
        数量NToolStripMenuItem.Text = ""
    End Sub

    Private Sub 单价PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 单价PToolStripMenuItem.Click

    End Sub

    Private Sub 单价PToolStripMenuItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 单价PToolStripMenuItem.GotFocus
        单价PToolStripMenuItem.Text = ""
    End Sub

    ''' <summary>
    ''' Enter writes the typed quantity into column 2, hides the menu and restores the prompt.
    ''' </summary>
    Private Sub 数量NToolStripMenuItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 数量NToolStripMenuItem.KeyDown
        If e.KeyCode = Keys.Enter Then '回车
            ChangeLine(2, 数量NToolStripMenuItem.Text)
            ContextMenuStrip1.Hide()
            数量NToolStripMenuItem.Text = "修改数量按回车确认"
        End If
    End Sub

    ''' <summary>
    ''' Same as the quantity entry, but writes the unit price into column 3.
    ''' </summary>
    Private Sub 单价PToolStripMenuItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 单价PToolStripMenuItem.KeyDown
        If e.KeyCode = Keys.Enter Then '回车
            ChangeLine(3, 单价PToolStripMenuItem.Text)
            ContextMenuStrip1.Hide()
            单价PToolStripMenuItem.Text = "修改单价按回车确认"
        End If
    End Sub

    ''' <summary>
    ''' Enter in 修改 > 数量 (Column 2) or 单价 (Column 3): sets that cell of the focused line, then
    ''' the line's amount (quantity × unit price) and the total.
    ''' </summary>
    Private Sub ChangeLine(ByVal Column As Integer, ByVal Value As String)
        ' Val stores the typed text as a number, so non-numeric input becomes 0.
        ListView1.FocusedItem.SubItems(Column).Text = Val(Value)
        ' Example: quantity 3 and unit price 12.5 give a line amount of 37.5.
        ListView1.FocusedItem.SubItems(4).Text = Val(ListView1.FocusedItem.SubItems(2).Text) * Val(ListView1.FocusedItem.SubItems(3).Text)
        Dim allCostss As Double = 0
        For i As Integer = 0 To ListView1.Items.Count - 1 Step 1
            allCostss += Val(ListView1.Items(i).SubItems(4).Text)
        Next
        ' The total is written without the LabDiscount factor.
        AllCount.Text = allCostss
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
