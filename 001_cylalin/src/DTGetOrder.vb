' Edits one purchase order (采购订单) together with its material lines, which are kept in ListView1 as
' columns 0–4: 配件编号, 配件名称, 数量, 单价 and 总额. The caller sets IsAddRecord and KeyString before showing
' the form, and those two fields decide whether Button2 inserts a new header or updates the
' existing one. Saving runs in a fixed order: status check, order-number validation, duplicate
' check, SaveMaterial for the lines, then the header write. Every edit to a line re-sums column 4
' into AllCount, and that total is stored as the header's 总额.
Option Explicit On
Imports System
Imports System.Data.OleDb
Imports Lordania
Imports Lordania.Control
Imports Wuming

Public Class DTGetOrder
    ''' <summary>
    ''' When True, Button2 inserts a new order and Load defaults the arrival date. When False,
    ''' Button2 updates the row whose 单号 equals KeyString.
    ''' </summary>
    Public IsAddRecord As Boolean = True  '是否添加一条记录
    ''' <summary>
    ''' Holds the order number being edited. It is used by the status check, to exempt the order
    ''' from the duplicate check, in the Update's Where clause and in SaveMaterial's delete.
    ''' </summary>
    Public KeyString As String = ""
    Dim OperatData As New Operation(Access.Connection.Connect)

    'SQL 字符串中的单引号转义
    Private Function SqlText(ByVal value As String) As String
        ' Doubles each single quote so the value can sit inside a quoted SQL literal; for example
        ' A'B becomes A''B.
        Return Replace(value, "'", "''")
    End Function

    '确定   添加采购订单信息
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' An order already marked 已审 cannot be saved again, so the form closes without writing
        ' anything.
        If Trim(OperatData.GetUniqueValue("Select 状态 From 采购订单 Where 单号='" & SqlText(KeyString) & "'")) = "已审" Then
            MsgBox("该记录已审核，无法修改！", MsgBoxStyle.Information, "提示")
            Me.Close()
        Else
            If Trim(OrderID.Text) = "" Then
                MsgBox("单号不能为空！", MsgBoxStyle.Information, "提示")
                OrderID.Focus()
            Else
                If IsAddRecord Then
                    ' A new number must not exist in either 采购订单 or 采购记录. Appending "" turns the
                    ' looked-up value into a string before it is compared with the typed number.
                    If OperatData.GetUniqueValue("select 单号 from 采购订单 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) _
                        Or OperatData.GetUniqueValue("select 单号 from 采购记录 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) Then
                        MsgBox("此单号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                        OrderID.Focus()
                        Exit Sub
                    Else
                        ' The material lines are written before the header row.
                        Call SaveMaterial()
                        ' The 总额 and 已付 values pass through Val, so text such as "12.5元" is stored
                        ' as 12.5 and non-numeric text as 0. A new order always starts with the
                        ' status 未审.
                        If OperatData.InsertRecords("insert into 采购订单 (单号,供应商编号,供应商名称,导购员,总额,已付,日期,开单日期,状态,说明 ) " & _
                         " values ( '" & SqlText(Trim(OrderID.Text)) & "','" & SqlText(Trim(CmbProviderID.Text)) & "','" & SqlText(Trim(ProviderName.Text)) & "','" & SqlText(Trim(CmbDutyMan.Text)) & "'," & _
                         Val(AllCount.Text) & "," & Val(AlreadyGet.Text) & ",'" & SqlText(Trim(DTHappen.Text)) & "','" & SqlText(Trim(DateTimePicker1.Text)) & "','未审'," & _
                         "'" & SqlText(Trim(Explain.Text)) & "')") = True Then

                            ' The main form is refreshed both before and after the message box.
                            My.Forms.MainFrm.ToolMenuReFresh.PerformClick()
                            MsgBox("添加采购订单成功！", MsgBoxStyle.Information, "提示")
                            My.Forms.MainFrm.ToolMenuReFresh.PerformClick()
                            Me.Close()
                            ' After the form closes, the main form's Delete and Edit buttons are
                            ' disabled.
                            My.Forms.MainFrm.ToolDel.Enabled = False
                            My.Forms.MainFrm.ToolEdit.Enabled = False
                        End If
                    End If
                Else
                    ' The duplicate check applies only when the number was changed from KeyString,
                    ' so saving under the unchanged number is always allowed.
                    If Trim(OrderID.Text) <> Trim(KeyString) And (OperatData.GetUniqueValue("select 单号 from 采购订单 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) _
                        Or OperatData.GetUniqueValue("select 单号 from 采购记录 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text)) Then
                        MsgBox("此单号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                        OrderID.Focus()
                        Exit Sub
                    Else
                        Call SaveMaterial()
                        ' The Where clause matches the old number (KeyString), which lets the Set
                        ' clause rename the order. The update counts as a success only if at least
                        ' one row is affected.
                        If OperatData.UpdateRecords("Update  采购订单 Set 单号='" & SqlText(Trim(OrderID.Text)) & "',供应商编号='" & SqlText(Trim(CmbProviderID.Text)) & _
                         "',供应商名称='" & SqlText(Trim(ProviderName.Text)) & "',导购员='" & SqlText(Trim(CmbDutyMan.Text)) & "',总额=" & Val(AllCount.Text) & _
                         ",已付=" & Val(AlreadyGet.Text) & ",日期='" & SqlText(Trim(DTHappen.Text)) & "',开单日期='" & SqlText(Trim(DateTimePicker1.Text)) & "',说明='" & SqlText(Trim(Explain.Text)) & _
                         "' Where 单号='" & SqlText(KeyString) & "'") > 0 Then

                            My.Forms.MainFrm.ToolMenuReFresh.PerformClick()
                            MsgBox("修改采购订单信息成功！", MsgBoxStyle.Information, "提示")
                            Me.Close()
                            My.Forms.MainFrm.ToolDel.Enabled = False
                            My.Forms.MainFrm.ToolEdit.Enabled = False
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    '窗体加载 . 填充员工姓名
    Private Sub DTGetOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills CmbDutyMan with every name in 员工档案.
        Dim dr As System.Data.OleDb.OleDbDataReader
        dr = OperatData.GetRecords("select 姓名 from 员工档案 ")

        ' The text set by the caller is saved here and restored after the item list is rebuilt.
        Dim DutyMan As String = CmbDutyMan.Text
        CmbDutyMan.Items.Clear()

        Do While dr.Read
            CmbDutyMan.Items.Add(dr.Item("姓名"))
        Loop
        dr.Close()
        CmbDutyMan.Text = DutyMan

        ' A new order's arrival date starts at 1900-01-01; an edited one keeps the date the caller
        ' read.
        If IsAddRecord Then DTHappen.Value = New Date(1900, 1, 1)
    End Sub

    '浏览
    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse.Click
        ' Opens the material picker as a modal dialog. This method adds no lines itself.
        Dim DtMaterialS As New BuyOrderMaterialSelect()
        DtMaterialS.ShowDialog()
    End Sub

    '删除
    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        ' Removes the focused line, then rebuilds AllCount by summing column 4 over the remaining
        ' lines. For example, with lines of 30 and 20, removing the 20 line leaves a total of 30.
        Me.ListView1.FocusedItem.Remove()
        Dim Intcount As Double = 0

        For i = 0 To ListView1.Items.Count - 1
            Intcount = Intcount + Val(ListView1.Items(i).SubItems(4).Text)
        Next
        AllCount.Text = Intcount
    End Sub

    '添加
    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        ' Adding a line reuses the Browse flow.
        Me.Browse.PerformClick()
    End Sub

    '鼠标右键选择
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' On right-click, context menu item 1 is enabled only when a line is selected.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                Me.ContextMenuStrip1.Items(1).Enabled = True
            Else
                Me.ContextMenuStrip1.Items(1).Enabled = False
            End If
        End If
    End Sub

    '供应商编号
    Private Sub CmbGuestID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbProviderID.SelectedIndexChanged
        ' "[浏览....]" and "[临时供应商]" are pseudo-entries. The first opens the provider picker, and
        ' the second clears the provider name.
        If CmbProviderID.Text = "[浏览....]" Then
            Dim BuyOrderProviderS As New BuyOrderProviderSelect  '打开供应商选择窗体
            BuyOrderProviderS.ShowDialog()

        ElseIf CmbProviderID.Text = "[临时供应商]" Then
            ProviderName.Text = ""
        End If

        ' If the combo still reads "[浏览....]" after the picker closes, it falls back to "[临时供应商]".
        If CmbProviderID.Text = "[浏览....]" Then CmbProviderID.Text = "[临时供应商]"
    End Sub

    '保存子表: 采购材料
    Public Sub SaveMaterial()
        ' Replaces every line rather than merging them. It deletes the rows stored under
        ' KeyString, then inserts one row per ListView line under the current OrderID.Text, so
        ' renaming an order moves its lines to the new number.
        OperatData.DeleteRecords("delete * from  采购订单材料 where 单号='" & SqlText(Trim(KeyString)) & "'")
        For index = 0 To ListView1.Items.Count - 1
            OperatData.InsertRecords("Insert into 采购订单材料 (单号,配件编号,配件名称,数量,单价,总额) values ( '" _
                                                & SqlText(Trim(OrderID.Text)) & "','" _
                                                & SqlText(Trim(ListView1.Items(index).SubItems(0).Text.ToString)) & "','" _
                                                & SqlText(Trim(ListView1.Items(index).SubItems(1).Text.ToString)) & "'," _
                                                & Val(ListView1.Items(index).SubItems(2).Text.ToString) & "," _
                                                & Val(ListView1.Items(index).SubItems(3).Text.ToString) & "," _
                                                & Val(ListView1.Items(index).SubItems(4).Text.ToString) & _
                                                ")")
        Next
    End Sub

    Private Sub 数量NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数量NToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Clears the prompt text when the menu box gets focus, so the typed value is not appended to
    ''' it.
    ''' </summary>
    Private Sub 数量NToolStripMenuItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 数量NToolStripMenuItem.GotFocus
        数量NToolStripMenuItem.Text = ""
    End Sub

    Private Sub 单价PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 单价PToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Clears the prompt text when the menu box gets focus, so the typed value is not appended to
    ''' it.
    ''' </summary>
    Private Sub 单价PToolStripMenuItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 单价PToolStripMenuItem.GotFocus
        单价PToolStripMenuItem.Text = ""
    End Sub

    Private Sub 数量NToolStripMenuItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 数量NToolStripMenuItem.KeyDown
        ' On Enter, writes the typed quantity into column 2, hides the menu and restores the
        ' prompt text.
        If e.KeyCode = Keys.Enter Then
            ChangeLine(2, 数量NToolStripMenuItem.Text)
            ContextMenuStrip1.Hide()
            数量NToolStripMenuItem.Text = "修改数量按回车确认"

        End If
    End Sub

    Private Sub 单价PToolStripMenuItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 单价PToolStripMenuItem.KeyDown
        ' On Enter, writes the typed unit price into column 3, hides the menu and restores the
        ' prompt text.
        If e.KeyCode = Keys.Enter Then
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
        ' Stores Val of the input, so text that is not a number becomes 0. For example, a quantity
        ' of 3 and a unit price of 2.5 give a line amount of 7.5, and AllCount is then re-summed
        ' over all lines.
        ListView1.FocusedItem.SubItems(Column).Text = Val(Value)
        ListView1.FocusedItem.SubItems(4).Text = Val(ListView1.FocusedItem.SubItems(2).Text) * Val(ListView1.FocusedItem.SubItems(3).Text)
        Dim allCostss As Double = 0
        For i As Integer = 0 To ListView1.Items.Count - 1 Step 1
            allCostss += Val(ListView1.Items(i).SubItems(4).Text)
        Next
        AllCount.Text = allCostss
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
