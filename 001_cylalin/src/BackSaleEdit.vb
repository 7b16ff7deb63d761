' Edits a sales-return record. Picking a sale number in OrderID copies its customer, duty man,
' total and discount from 销售记录 into the form. Line items in ListView1 can be repriced from a
' context menu, which recomputes the total. Button2 validates the input, then writes the line
' items through SaveMaterial and inserts or updates the header row in 销售退货记录. The public fields
' IsAddRecord and KeyString choose between insert and update mode, and every SQL string is built
' by concatenation with SqlText.
Imports Wuming
Imports System.Data.OleDb

Public Class BackSaleEdit
    ''' <summary>
    ''' Every query in the form goes through this one Operation instance, built on
    ''' Access.Connection.Connect.
    ''' </summary>
    Dim OperatData As New Operation(Access.Connection.Connect)
    ''' <summary>
    ''' True makes Button2 insert a new header row. False makes it update the row whose 单号 equals
    ''' KeyString.
    ''' </summary>
    Public IsAddRecord As Boolean = True
    ''' <summary>
    ''' Number of the stored record. It is used in the audited-status check, in the update's Where
    ''' clause and in SaveMaterial's delete.
    ''' </summary>
    Public KeyString As String = ""

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a '...' SQL literal, e.g. a'b becomes
    ''' a''b.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Checks run in order: placeholder still selected, stored record already audited, empty
    ''' number. Only then does the click branch into add or edit mode.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If OrderID.Text = "[浏览....]" Then
            MsgBox("请选择销售单！", MsgBoxStyle.Information, "提示")
            OrderID.Focus()
        ElseIf Trim(OperatData.GetUniqueValue("Select 状态 From 销售退货记录 Where 单号='" & SqlText(KeyString) & "'")) = "已审" Then
            MsgBox("该记录已审核，无法修改！", MsgBoxStyle.Information, "提示")
            Me.Close()
            Exit Sub
        ElseIf Trim(OrderID.Text) = "" Then
            MsgBox("单号不能为空,请选择要退货的单号现继续！", MsgBoxStyle.Information, "提示")
            OrderID.Focus()
            Exit Sub
        Else
            If IsAddRecord = True Then
                ' A match means a return already exists for this sale number, so a second return
                ' for it is refused.
                If OperatData.GetUniqueValue("select 单号 from 销售退货记录 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) Then
                    MsgBox("此单已经退货，请重新选择！", MsgBoxStyle.Information, "提示")
                    OrderID.Focus()
                    Exit Sub
                End If
                ' Line items are written before the header insert and are keyed by the current
                ' OrderID text.
                SaveMaterial()
                ' New records always start as 未审. 总额 and 已付 pass through Val, so non-numeric text
                ' is stored as 0.
                If OperatData.InsertRecords("insert into 销售退货记录 (单号,客户编号,客户名称,退货员,总额,已付,日期,状态,说明)  " _
                                                           & "values ( '" & SqlText(Trim(OrderID.Text)) & "','" & SqlText(Trim(CmbGuestID.Text)) & "','" _
                                                           & SqlText(Trim(GuestName.Text)) & "','" & SqlText(Trim(CmbDutyMan.Text)) & "'," _
                                                           & Val(AllCount.Text) & "," & Val(AlreadyGet.Text) & ",'" _
                                                           & SqlText(Trim(DTHappen.Text)) & "','未审','" & SqlText(Trim(Explain.Text)) & "')") = True Then

                    MainFrm.ToolMenuReFresh.PerformClick()
                    MsgBox("退货成功！", MsgBoxStyle.Information, "提示")
                    MainFrm.ToolMenuReFresh.PerformClick()

                    Me.Close()
                    MainFrm.ToolDel.Enabled = False : MainFrm.ToolEdit.Enabled = False
                End If
            ElseIf Trim(OrderID.Text) <> Trim(KeyString) And OperatData.GetUniqueValue("select 单号 from 销售退货记录 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) Then
                MsgBox("此单号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                OrderID.Focus()
                Exit Sub
            Else
                SaveMaterial()
                ' The Where clause matches KeyString, so the record can be renumbered. Success
                ' needs at least one affected row.
                If OperatData.UpdateRecords("Update  销售退货记录 " & "Set 单号='" & SqlText(Trim(OrderID.Text)) & "'," _
                                                                  & "客户编号='" & SqlText(Trim(CmbGuestID.Text)) & "',客户名称='" _
                                                                  & SqlText(Trim(GuestName.Text)) & "',退货员='" & SqlText(Trim(CmbDutyMan.Text)) _
                                                                  & "',总额=" & Val(AllCount.Text) & ",已付=" & Val(AlreadyGet.Text) _
                                                                  & ",日期='" & SqlText(Trim(DTHappen.Text)) & "',说明='" _
                                                                  & SqlText(Trim(Explain.Text)) & "' Where 单号='" & SqlText(KeyString) & "'") > 0 Then

                    MainFrm.ToolMenuReFresh.PerformClick()
                    MsgBox("修改信息成功！", MsgBoxStyle.Information, "提示")
                    Me.Close()
                    MainFrm.ToolDel.Enabled = False : MainFrm.ToolEdit.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills CmbDutyMan with the 姓名 values from 员工档案. The current text is saved and restored around
    ''' the refill, so a value set before Load survives it.
    ''' </summary>
    Private Sub BackSaleEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim datareader As OleDbDataReader = OperatData.GetRecords("select 姓名 from 员工档案 ")

        Dim DutyMan As String = CmbDutyMan.Text
        CmbDutyMan.Items.Clear()
        While datareader.Read()
            CmbDutyMan.Items.Add(datareader("姓名"))
        End While
        datareader.Close()
        CmbDutyMan.Text = DutyMan

    End Sub

    ''' <summary>
    ''' Deletes every row stored under KeyString, then inserts one row per ListView item under
    ''' OrderID.Text, so renumbering moves the items to the new number. Sub-items 0 to 4 map to
    ''' code, name, quantity, unit price and amount. Each row gets the same discount from
    ''' LabDiscount, where Val reads the leading digits: "8折" gives 8 and an empty label gives 0.
    ''' </summary>
    Public Sub SaveMaterial()
        OperatData.DeleteRecords("delete * from  销售退货记录材料 where 单号='" & SqlText(Trim(KeyString)) & "'")
        Dim j As Integer = 0
        For j = 0 To ListView1.Items.Count - 1
            OperatData.InsertRecords("Insert into 销售退货记录材料 (单号,材料编号,材料名称,数量,折扣,单价,金额) values ( '" _
                                                         & SqlText(Trim(OrderID.Text)) & "','" _
                                                         & SqlText(Trim(ListView1.Items(j).SubItems(0).Text.ToString)) & "','" _
                                                         & SqlText(Trim(ListView1.Items(j).SubItems(1).Text.ToString)) & "'," _
                                                         & Val(ListView1.Items(j).SubItems(2).Text.ToString) & "," _
                                                         & Val(LabDiscount.Text) & "," _
                                                         & Val(ListView1.Items(j).SubItems(3).Text.ToString) & "," _
                                                         & Val(ListView1.Items(j).SubItems(4).Text.ToString) & ")")
        Next
    End Sub

    ''' <summary>
    ''' The placeholder entry opens SaleListForBackSale as a modal dialog. Any other non-empty
    ''' number fills the header fields with one query per field from 销售记录.
    ''' </summary>
    Private Sub OrderID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderID.SelectedIndexChanged
        If OrderID.Text = "[浏览....]" Then
            Dim d As New SaleListForBackSale
            d.ShowDialog()
        ElseIf Trim(OrderID.Text) = "" Then
            Exit Sub
        Else
            CmbDutyMan.Text = OperatData.GetUniqueValue("select 业务员 from 销售记录 Where 单号='" & SqlText(Trim(OrderID.Text)) & "'")
            CmbGuestID.Text = OperatData.GetUniqueValue("select 客户编号 from 销售记录 Where 单号='" & SqlText(Trim(OrderID.Text)) & "'")
            GuestName.Text = OperatData.GetUniqueValue("select 客户名称 from 销售记录 Where 单号='" & SqlText(Trim(OrderID.Text)) & "'")
            ' Val turns a missing or non-numeric total into 0.
            AllCount.Text = Val(OperatData.GetUniqueValue("select 总额 from 销售记录 Where 单号='" & SqlText(Trim(OrderID.Text)) & "'"))
            ' Only a discount strictly between 0 and 10 is shown, e.g. 8 becomes "8折". Otherwise
            ' the label is cleared.
            Dim discount As Double = Val(OperatData.GetUniqueValue("Select 折扣 from 销售记录材料 Where 单号='" & SqlText(Trim(OrderID.Text)) & "'"))
            If discount > 0 And discount < 10 Then
                LabDiscount.Text = discount & "折"
            Else
                LabDiscount.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' A right-click enables the first context-menu item only when a row is selected, so the
    ''' repricing handler has a FocusedItem to work on.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                ContextMenuStrip1.Items(0).Enabled = True
            Else
                ContextMenuStrip1.Items(0).Enabled = False
            End If
        End If
    End Sub

    Private Sub 退货价ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 退货价ToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Clears the prompt text when the item gets focus, so the typed price is read on its own.
    ''' </summary>
    Private Sub 退货价ToolStripMenuItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 退货价ToolStripMenuItem.GotFocus
        退货价ToolStripMenuItem.Text = ""
    End Sub

    ''' <summary>
    ''' Pressing Enter reprices the focused row, restores the prompt text and hides the menu, then
    ''' rebuilds AllCount from all row amounts.
    ''' </summary>
    Private Sub 退货价ToolStripMenuItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 退货价ToolStripMenuItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            ListView1.FocusedItem.SubItems(3).Text = Val(退货价ToolStripMenuItem.Text) '折后单价
            ListView1.FocusedItem.SubItems(4).Text = Val(退货价ToolStripMenuItem.Text) * ListView1.FocusedItem.SubItems(2).Text    '金额(折后单价*数量)
            退货价ToolStripMenuItem.Text = "修改退货单价回车确认"
            ContextMenuStrip1.Hide()
            Dim stFee As Double = 0
            Dim k As Integer = 0
            ' Sums sub-item 4 (amount) over every row. Non-numeric amounts count as 0.
            For k = 0 To ListView1.Items.Count - 1
                stFee = stFee + Val(ListView1.Items(k).SubItems(4).Text)
            Next
            If Val(LabDiscount.Text) + 0 > 0 And Val(LabDiscount.Text) + 0 < 10 Then '折扣不为零
                ' Example: amounts 100 and 50 with label "8折" give 150 * 8 / 10 = 120. With no
                ' discount in the range 0 to 10, the total stays 150.
                AllCount.Text = stFee * (Val(LabDiscount.Text) + 0) / 10
            Else
                AllCount.Text = stFee
            End If
        End If
    End Sub
End Class
