' Edits one sales record and its material lines in a dialog form. Button2 validates the order
' number, calls SaveMaterial to rewrite the material rows, then inserts or updates the 销售记录
' header, choosing by IsAddRecord, with KeyString holding the number being edited. The total in
' AllCount is the sum of list view column 4, scaled by the member discount shown in LabDiscount.
' That total is recomputed when a row is deleted or the customer changes. Load fills the
' salesperson list from 员工档案.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared

Public Class SaleEdit
    ''' <summary>
    ''' True makes Button2 insert a new header; False makes it update the header whose number is in
    ''' KeyString.
    ''' </summary>
    Public IsAddRecord As Boolean = True
    ''' <summary>
    ''' The number the record had when the form opened; it is used for the audit check, the update
    ''' Where clause and the material delete.
    ''' </summary>
    Public KeyString As String = ""
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)

    ''' <summary>
    ''' Doubles single quotes so text can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function SqlStr(ByVal Text As String) As String
        Return Replace(Text, "'", "''")
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Trim(OperatData.GetUniqueValue("Select 状态 From 销售记录 Where 单号='" & SqlStr(KeyString) & "'")) = "已审" Then
            MsgBox("该记录已审核，无法修改！", MsgBoxStyle.Information, "提示")
            Me.Close()
            Exit Sub '如果是已审核的则退出
        End If
        If Trim(Me.OrderID.Text) = "" Then
            MsgBox("单号不能为空！", MsgBoxStyle.Information, "提示")
            Me.OrderID.Focus()
            Exit Sub
        End If
        
        If IsAddRecord Then '判断是保存还是保存
            ' A new number is rejected if it already appears in either 销售记录 or 销售订单, so numbers
            ' stay unique across both tables.
            If CStr(OperatData.GetUniqueValue("select 单号 from 销售记录 where 单号='" & SqlStr(Trim(Me.OrderID.Text)) & "'")) & "" = Trim(Me.OrderID.Text) Or CStr(OperatData.GetUniqueValue("select 单号 from 销售订单 where 单号='" & SqlStr(Trim(Me.OrderID.Text)) & "'")) & "" = Trim(Me.OrderID.Text) Then
                MsgBox("此单号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                Me.OrderID.Focus()
                Exit Sub
            End If
            ' Material rows are written before the header, so they exist under the new number
            ' whatever the insert returns.
            Call SaveMaterial() '保存销售材料
            ' New records start as 未审, which is the state the audit check above lets through for
            ' later edits; Val turns non-numeric totals into 0.
            If OperatData.InsertRecords("insert into 销售记录 (单号,客户编号,客户名称,业务员,总额,已收,日期,状态,说明)  values ( '" & _
                    SqlStr(Trim(Me.OrderID.Text)) & "','" & SqlStr(Trim(Me.CmbGuestID.Text)) & "','" & SqlStr(Trim(Me.GuestName.Text)) & "','" & _
                    SqlStr(Trim(Me.CmbDutyMan.Text)) & "'," & Val(AllCount.Text) & "," & Val(AlreadyGet.Text) & ",'" & SqlStr(Trim(Me.DTHappen.Text)) & "','未审','" & _
                    SqlStr(Trim(Me.Explain.Text)) & "')") Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("添加销售记录成功！", MsgBoxStyle.Information, "提示")
                MainFrm.ToolMenuReFresh.PerformClick()
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If

        Else

            ' When editing, the duplicate check runs only if the number was changed, so keeping
            ' the same number does not match the record itself.
            If Trim(Me.OrderID.Text) <> Trim(KeyString) And _
                    (CStr(OperatData.GetUniqueValue("select 单号 from 销售记录 where 单号='" & SqlStr(Trim(Me.OrderID.Text)) & "'")) & "" = Trim(Me.OrderID.Text) Or CStr(OperatData.GetUniqueValue("select 单号 from 销售订单 where 单号='" & SqlStr(Trim(Me.OrderID.Text)) & "'")) & "" = Trim(Me.OrderID.Text)) Then
                MsgBox("此单号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                Me.OrderID.Focus()
                Exit Sub
            End If
            Call SaveMaterial() '保存销售材料
            ' The Where clause uses the old KeyString, so a changed number renames the existing
            ' row; success is a result greater than zero.
            If OperatData.UpdateRecords("Update  销售记录 Set 单号='" & SqlStr(Trim(Me.OrderID.Text)) & "',客户编号='" & SqlStr(Trim(Me.CmbGuestID.Text)) & _
                          "',客户名称='" & SqlStr(Trim(Me.GuestName.Text)) & "',业务员='" & SqlStr(Trim(Me.CmbDutyMan.Text)) & _
                            "',总额=" & Val(AllCount.Text) & ",已收=" & Val(AlreadyGet.Text) & ",日期='" & SqlStr(Trim(Me.DTHappen.Text)) & "',说明='" & _
                          SqlStr(Trim(Me.Explain.Text)) & "' Where 单号='" & SqlStr(KeyString) & "'") > 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("修改销售信息成功！", MsgBoxStyle.Information, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        End If
    End Sub
    Private Sub SaleEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim OleReader As OleDb.OleDbDataReader '得到业务员
        OleReader = OperatData.GetRecords("select 姓名 from 员工档案 ")
        ' The current text is saved and restored because the item list is cleared and refilled.
        Dim DutyMan As String = Me.CmbDutyMan.Text
        Me.CmbDutyMan.Items.Clear()
        Do While OleReader.Read
            Me.CmbDutyMan.Items.Add(OleReader("姓名"))
        Loop
        OleReader.Close()
        Me.CmbDutyMan.Text = DutyMan
    End Sub

    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse.Click
        Dim HairdressingList As New HairdressingMaterialListForSelect
        HairdressingList.ShowDialog()
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        ' After removing the row, the total is rebuilt from column 4 of every remaining row.
        Me.ListView1.FocusedItem.Remove()
        Dim Sum As Double = 0 '求总额
        Dim I As Integer
        For I = 0 To ListView1.Items.Count - 1
            Sum = Sum + Val(Me.ListView1.Items(I).SubItems(4).Text)

        Next
        ' Val reads the leading number of a label like 8折; with rows of 100 and 50 and 8折, the
        ' total is 150 * 8 / 10 = 120. A blank label gives 0, so the plain sum is used.
        If Val(Me.LabDiscount.Text) + 0 > 0 And Val(Me.LabDiscount.Text) + 0 < 10 Then
            AllCount.Text = Sum * (Val(Me.LabDiscount.Text) + 0) / 10
        Else : AllCount.Text = Sum
        End If
    End Sub

    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        Me.Browse.PerformClick()
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                ' The second context menu entry is enabled only when a row is selected.
                Me.ContextMenuStrip1.Items(1).Enabled = True
            Else
                Me.ContextMenuStrip1.Items(1).Enabled = False
            End If
        End If
    End Sub

    Private Sub CmbGuestID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbGuestID.SelectedIndexChanged

        If CmbGuestID.Text <> "[浏览....]" And CmbGuestID.Text <> "[临时客户]" Then
            ' Only discounts strictly between 0 and 10 are shown; anything else clears the label,
            ' so the total below is undiscounted.
            Dim Discount As Single = Val(OperatData.GetUniqueValue("select 折扣 from 会员信息 Where 客户编号='" & SqlStr(Trim(Me.CmbGuestID.Text)) & "'") & "")
            If Discount > 0 And Discount < 10 Then LabDiscount.Text = Discount & "折" Else LabDiscount.Text = ""
        Else
            LabDiscount.Text = ""
        End If
        ' The browse entry opens the customer picker; afterwards the combo box is set back to the
        ' temporary customer entry so the browse text is not kept as a customer number.
        If CmbGuestID.Text = "[浏览....]" Then
            Dim GuestFrm As New GuestListForSelect
            GuestFrm.ShowDialog()
        ElseIf CmbGuestID.Text = "[临时客户]" Then
            GuestName.Text = ""
        End If
        If CmbGuestID.Text = "[浏览....]" Then
            Me.CmbGuestID.Text = "[临时客户]"         '自动还原浏览....
        End If

        Dim MSum As Double = 0 '求材料总额
        Dim I As Integer
        For I = 0 To ListView1.Items.Count - 1
            MSum = MSum + Val(ListView1.Items(I).SubItems(4).Text)
        Next

        ' Same discount rule as in the delete handler, re-applied because a customer change can
        ' change the discount.
        If Val(Me.LabDiscount.Text) + 0 > 0 And Val(Me.LabDiscount.Text) + 0 < 10 Then
            AllCount.Text = MSum * (Val(Me.LabDiscount.Text) + 0) / 10
        Else : AllCount.Text = MSum
        End If

    End Sub

    ''' <summary>
    ''' Deletes the material rows stored under the old KeyString, then inserts one row per list item
    ''' under the current OrderID, so renaming the number moves the materials with it.
    ''' </summary>
    Public Sub SaveMaterial()
        '先删除一个点根据单号
        OperatData.DeleteRecords("delete * from  销售记录材料 where 单号='" & SqlStr(Trim(KeyString)) & "'")
        Dim I As Integer
        For I = 0 To ListView1.Items.Count - 1
            ' List columns map as 0 code, 1 name, 2 quantity, 3 unit price, 4 amount; the same
            ' label discount is stored on every row.
            OperatData.InsertRecords("Insert into 销售记录材料 (单号,材料编号,材料名称,数量,折扣,单价,金额) values ( '" & _
            SqlStr(Trim(Me.OrderID.Text)) & "','" & SqlStr(Trim(ListView1.Items(I).SubItems(0).Text.ToString)) & "','" & _
            SqlStr(Trim(ListView1.Items(I).SubItems(1).Text.ToString)) & "'," & Val(ListView1.Items(I).SubItems(2).Text.ToString) & "," & _
            Val(LabDiscount.Text) & "," & Val(ListView1.Items(I).SubItems(3).Text.ToString) & "," & _
            Val(ListView1.Items(I).SubItems(4).Text.ToString) & ")")
        Next
    End Sub
End Class
