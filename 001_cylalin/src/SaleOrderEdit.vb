' Edits one sales order in a dialog, with header fields and a ListView of material lines whose
' columns 0 to 4 are code, name, quantity, unit price and amount. Loading fills the salesman list,
' and picking a customer looks up that customer's discount and recomputes the total. Saving first
' refuses approved orders and order numbers already in use. SaveMaterial then rewrites the
' material rows, and after that the header row is inserted or updated. The caller must set
' IsAddRecord and KeyString before the dialog is shown.
Imports Wuming
Imports System.Data.OleDb
Imports Access
Public Class SaleOrderEdit

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True makes Button2 insert a new order; False makes it update the row whose 单号 equals
    ''' KeyString.
    ''' </summary>
    Public IsAddRecord As Boolean = True
    ''' <summary>
    ''' Order number the dialog was opened for, used as the key for the approval check, the material
    ''' delete and the update's Where clause.
    ''' </summary>
    Public KeyString As String = ""
    ''' <summary>
    ''' One Operation object, built when the form is constructed, is shared by every handler.
    ''' </summary>
    Dim OperatData As Operation = New Operation(Connection.Connect)
    ''' <summary>
    ''' Each validation failure shows a message and exits before anything is written.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The approval state is read under KeyString. An order marked 已审 closes the dialog before
        ' any validation or save.
        '询问该单号是否已近存在，否则不能保存记录
        '验证单号是否为空
        If Trim(OperatData.GetUniqueValue("Select 状态 From 销售订单 Where 单号='" & SqlText(KeyString) & "'")) = "已审" Then
            MsgBox("该记录已审核，无法修改！", MsgBoxStyle.Information, "提示")
            Me.Close()
            Exit Sub
        End If
        If Trim(OrderID.Text) = "" Then
            MsgBox("单号不能为空！", MsgBoxStyle.Information, "提示")
            OrderID.Focus()
            Exit Sub
        End If
        If IsAddRecord = True Then  'ADD INTO THE NEW RECORDS
            ' Appending "" turns a null lookup into an empty string before comparing, and a number
            ' counts as taken if it exists in either 销售订单 or 销售记录.
            If OperatData.GetUniqueValue("select 单号 from 销售订单 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) Or OperatData.GetUniqueValue("select 单号 from 销售记录 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) Then
                MsgBox("此单号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                OrderID.Focus()
                Exit Sub
            End If
            ' Material rows are written before the header row, whatever the header insert below
            ' returns.
            SaveMaterial()
            ' New orders always start with 状态 set to 未审. 总额 and 已收 pass through Val, so text that
            ' is not numeric is stored as 0.
            If OperatData.InsertRecords("insert into 销售订单 (单号,客户编号,客户名称,业务员,总额,已收,日期,开单日期,状态,说明)  values ( '" & SqlText(Trim(OrderID.Text)) & "','" & SqlText(Trim(CmbGuestID.Text)) & "','" & SqlText(Trim(GuestName.Text)) & "','" & SqlText(Trim(CmbDutyMan.Text)) & "'," & Val(AllCount.Text) & "," & Val(AlreadyGet.Text) & ",'" & SqlText(Trim(DTHappen.Text)) & "','" & SqlText(Trim(DateTimePicker1.Text)) & "','未审','" & SqlText(Trim(Explain.Text)) & "')") = True Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("添加销售订单成功！", MsgBoxStyle.Information, "提示")
                MainFrm.ToolMenuReFresh.PerformClick()
                Me.Close()
                ' These tools are disabled after the dialog closes.
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        Else
            'Update the record
            '验证单号是否被其他记录使用
            If Trim(OrderID.Text) <> Trim(KeyString) And (OperatData.GetUniqueValue("select 单号 from 销售订单 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text) Or OperatData.GetUniqueValue("select 单号 from 销售记录 where 单号='" & SqlText(Trim(OrderID.Text)) & "'") & "" = Trim(OrderID.Text)) Then
                MsgBox("此单号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                OrderID.Focus()
                Exit Sub
            End If
            SaveMaterial()
            ' Filtering on KeyString lets the order number be changed, and success needs at least
            ' one affected row. 状态 is left as it is.
            If OperatData.UpdateRecords("Update  销售订单 Set 单号='" & SqlText(Trim(OrderID.Text)) & "',客户编号='" & SqlText(Trim(CmbGuestID.Text)) & "',客户名称='" & SqlText(Trim(GuestName.Text)) & "',业务员='" & SqlText(Trim(CmbDutyMan.Text)) & "',总额=" & Val(AllCount.Text) & ",已收=" & Val(AlreadyGet.Text) & ",日期='" & SqlText(Trim(DTHappen.Text)) & "',开单日期='" & SqlText(Trim(DateTimePicker1.Text)) & "',说明='" & SqlText(Trim(Explain.Text)) & "' Where 单号='" & SqlText(KeyString) & "'") > 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("修改销售信息成功！", MsgBoxStyle.Information, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If

        End If
    End Sub
    Private Sub SaleOrderEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '加载所有的业务员
        Dim Records As OleDbDataReader = OperatData.GetRecords("select 姓名 from 员工档案 ")
        ' The current text is kept and restored after the list is cleared, so a preset salesman
        ' survives the reload.
        Dim DutyMan As String = CmbDutyMan.Text
        CmbDutyMan.Items.Clear()
        While Records.Read
            CmbDutyMan.Items.Add(Records("姓名"))
        End While
        Records.Close()
        CmbDutyMan.Text = DutyMan
        ' In add mode, the date picker starts at 1/1/1990.
        If IsAddRecord Then DTHappen.Value = #1/1/1990#
    End Sub
    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse.Click
        ' The material picker opens modally, and this handler reads nothing back from it.
        Dim fl As MaterialSelectForSaleOrder = New MaterialSelectForSaleOrder
        fl.ShowDialog()
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        ' The context menu enables this entry only when a row is selected.
        ListView1.FocusedItem.Remove()
        Dim SummCount As Double = 0
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            SummCount = SummCount + Val(ListView1.Items(i).SubItems(4).Text)
        Next
        ' Val reads the leading number of the label, so "8.5折" gives 8.5 and a 200 sum becomes 200
        ' * 8.5 / 10 = 170. An empty label gives 0 and leaves the sum unchanged.
        If Val(LabDiscount.Text) + 0 > 0 And Val(LabDiscount.Text) + 0 < 10 Then
            AllCount.Text = SummCount * (Val(LabDiscount.Text) + 0) / 10
        Else
            AllCount.Text = SummCount
        End If
    End Sub

    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        Browse.PerformClick()

    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If e.Button = MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                ' The second context menu entry is enabled only while a row is selected.
                ContextMenuStrip1.Items(1).Enabled = True
            Else
                ContextMenuStrip1.Items(1).Enabled = False
            End If
        End If
    End Sub

    Private Sub CmbGuestID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbGuestID.SelectedIndexChanged
        Dim SummCount As Double = 0
        Dim i As Integer
        Dim Discount As Single
        Dim GuestNameSelectFrm As GuestSelectForSaleOrder
        ' The two bracketed sentinel entries skip the discount lookup.
        If CmbGuestID.Text <> "[浏览....]" And CmbGuestID.Text <> "[临时客户]" Then
            ' A missing discount becomes "" and then 0 through Val.
            Discount = Val(OperatData.GetUniqueValue("select 折扣 from 会员信息 Where 客户编号='" & SqlText(Trim(CmbGuestID.Text)) & "'") & "")
            ' Only discounts strictly between 0 and 10 are written to the label; any other clears it.
            If Discount > 0 And Discount < 10 Then
                LabDiscount.Text = Discount & "折"
            Else
                LabDiscount.Text = ""
            End If
        Else
            LabDiscount.Text = ""
        End If
        If CmbGuestID.Text = "[浏览....]" Then
            GuestNameSelectFrm = New GuestSelectForSaleOrder
            GuestNameSelectFrm.ShowDialog()
        Else
            If CmbGuestID.Text = "[临时客户]" Then
                GuestName.Text = ""
            End If
        End If
        ' If the combo still shows the browse sentinel after the dialog closes, it falls back to
        ' the temporary customer entry.
        If CmbGuestID.Text = "[浏览....]" Then
            CmbGuestID.Text = "[临时客户]"
        End If
        ' The total is recomputed the same way as in the delete handler.
        For i = 0 To ListView1.Items.Count - 1
            SummCount = SummCount + Val(ListView1.Items(i).SubItems(4).Text)
        Next
        If Val(LabDiscount.Text) + 0 > 0 And Val(LabDiscount.Text) + 0 < 10 Then
            AllCount.Text = SummCount * (Val(LabDiscount.Text) + 0) / 10
        Else
            AllCount.Text = SummCount
        End If
    End Sub

    ''' <summary>
    ''' Every material row stored under KeyString is deleted, then each ListView row is inserted
    ''' under the current OrderID text, so changing the number moves the lines with it. Each row
    ''' stores the header discount taken from LabDiscount.
    ''' </summary>
    Sub SaveMaterial()
        Dim i As Integer
        OperatData.DeleteRecords("delete * from  销售订单材料 where 单号='" & SqlText(Trim(KeyString)) & "'")
        For i = 0 To ListView1.Items.Count - 1
            OperatData.InsertRecords("Insert into 销售订单材料 (单号,材料编号,材料名称,数量,折扣,单价,金额) values ( '" & SqlText(Trim(OrderID.Text)) & "','" & SqlText(Trim(ListView1.Items(i).SubItems(0).Text.ToString())) & "','" & SqlText(Trim(ListView1.Items(i).SubItems(1).Text.ToString())) & "'," & Val(ListView1.Items(i).SubItems(2).Text.ToString()) & "," & Val(LabDiscount.Text) & "," & Val(ListView1.Items(i).SubItems(3).Text.ToString()) & "," & Val(ListView1.Items(i).SubItems(4).Text.ToString()) & ")")
        Next
    End Sub

    ''' <summary>
    ''' Doubles single quotes so text can sit inside a quoted SQL literal, for example O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value & "", "'", "''")
    End Function
End Class
