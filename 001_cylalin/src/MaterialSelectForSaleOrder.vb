' Loads every row of the materials table into ListView1, then copies the selected rows into the
' sale-order form's list once the requested quantity is confirmed to be in stock. Timer1 starts
' the load, the two selection handlers enable ButSelect only while rows are selected, and
' ButSelect_Click does the stock check and hands the rows over. After adding rows, ButSelect_Click
' recalculates the sale-order form's total, including the discount.
Imports System.Data.OleDb
Public Class MaterialSelectForSaleOrder
    Inherits System.Windows.Forms.Form
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    Public Sub FillData()
        Dim strSql As String
        strSql = "select 编号,名称,车型,进价,售价 from 配件材料"
        Try
            Dim TempOleDbDataAdapter As New OleDbDataAdapter(strSql, Access.Connection.Connect)
            Dim TempDataSet As New DataSet
            TempOleDbDataAdapter.Fill(TempDataSet)
            ListView1.Items.Clear()
            Dim i, j As Integer
            For j = 0 To TempDataSet.Tables(0).Rows.Count - 1
                Dim Code As String = Trim(CStr(TempDataSet.Tables(0).Rows(j).Item(0)))
                ' The second argument, j, is an image index, so row j takes image j of any
                ' attached image list.
                Dim Item As ListViewItem = New ListViewItem(Code, j)
                For i = 1 To TempDataSet.Tables(0).Columns.Count - 1
                    ' Non-string columns holding numbers are passed through CDbl so that, for
                    ' example, a stored 12.50 shows as 12.5. Null cells become an empty string
                    ' through the & "".
                    If TempDataSet.Tables(0).Columns(i).DataType IsNot GetType(String) AndAlso IsNumeric(Trim((TempDataSet.Tables(0).Rows(j).Item(i)) & "")) Then
                        Item.SubItems.Add(CStr(CDbl((TempDataSet.Tables(0).Rows(j).Item(i)) & "")))
                    Else
                        Item.SubItems.Add(Trim((TempDataSet.Tables(0).Rows(j).Item(i)) & ""))
                    End If
                Next i
                ListView1.Items.AddRange(New ListViewItem() {Item})
            Next j
        Catch ex As Exception
            ' Any failure ends up here, leaving the list cleared or only partly filled.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so that one enabling of the timer loads the data only once.
        Timer1.Enabled = False
        FillData()
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If ListView1.SelectedItems.Count > 0 Then
            ButSelect.Enabled = True
        Else
            ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Taken together, the branches enable ButSelect exactly when at least one row is selected.
        ' The first branch is empty because the button is already enabled.
        If ListView1.SelectedItems.Count > 0 And ButSelect.Enabled = True Then
        ElseIf ListView1.SelectedItems.Count > 0 And ButSelect.Enabled = False Then
            ButSelect.Enabled = True
        ElseIf ListView1.SelectedItems.Count <= 0 And ButSelect.Enabled = True Then
            ButSelect.Enabled = False
        Else
            ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ButSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSelect.Click
        Dim CountA As Double
        Dim stockCount, sellCount As Double
        Dim i As Integer = 0
        For i = 0 To ListView1.SelectedItems.Count - 1
            ' Single quotes are doubled so the code can sit inside the SQL string literals below.
            Dim SqlCode As String = Replace(ListView1.SelectedItems.Item(i).SubItems(0).Text, "'", "''")
            stockCount = Val(OperatData.GetUniqueValue("select sum(数量) ,配件编号 from 采购配件材料 where 配件编号='" & SqlCode & "' group by 配件编号")) - Val(OperatData.GetUniqueValue("select sum(数量) ,配件编号 from 采购退货配件材料 where 配件编号='" & SqlCode & "' group by 配件编号"))
            sellCount = Val(OperatData.GetUniqueValue("select sum(数量) ,材料编号 from 销售记录材料 where 材料编号='" & SqlCode & "' group by 材料编号")) - Val(OperatData.GetUniqueValue("select sum(数量) ,材料编号 from 销售退货记录材料 where 材料编号='" & SqlCode & "' group by 材料编号"))
            ' For example, 10 in stock, 7 sold and 5 requested gives -2, so the message shows and
            ' the Sub exits. Rows already added earlier in the loop stay, the total is not
            ' recalculated and the form stays open.
            If stockCount - sellCount - Val(MaterialNum.Text) < 0 Then
                MsgBox("编号" & ListView1.SelectedItems.Item(i).SubItems(0).Text & "配件库存量不足！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' The image index comes from the focused item, not from the selected item being
            ' copied.
            Dim Item As ListViewItem = New ListViewItem(ListView1.SelectedItems.Item(i).SubItems(0).Text, ListView1.FocusedItem.Index)
            Item.SubItems.Add(Trim(ListView1.SelectedItems.Item(i).SubItems(1).Text & ""))
            ' Str puts a leading space before positive numbers, and Trim removes it.
            Item.SubItems.Add(Trim(Str(Val(MaterialNum.Text & ""))))
            Item.SubItems.Add(Trim(ListView1.SelectedItems.Item(i).SubItems(4).Text & ""))
            ' The line amount is the quantity times the sale price in column 4, for example 3 ×
            ' 12.5 = 37.5.
            Item.SubItems.Add(Trim(Str(Val(MaterialNum.Text & "") * Val(ListView1.SelectedItems.Item(i).SubItems(4).Text & ""))))
            Access.SaleOrderTargetForm.ListView1.Items.AddRange(New ListViewItem() {Item})
        Next
        CountA = 0
        Dim x As Integer = 0
        ' This sums column 4 of every row in the target list, including rows added before this
        ' form was opened.
        For x = 0 To Access.SaleOrderTargetForm.ListView1.Items.Count - 1
            CountA = CountA + Val(Access.SaleOrderTargetForm.ListView1.Items.Item(x).SubItems(4).Text)
        Next
        ' A discount strictly between 0 and 10 is treated as tenths, so a total of 200 with a
        ' discount of 8 gives 160. Any other discount value leaves the total unchanged.
        If Val(Access.SaleOrderTargetForm.LabDiscount.Text) + 0 > 0 And Val(Access.SaleOrderTargetForm.LabDiscount.Text) + 0 < 10 Then
            Access.SaleOrderTargetForm.AllCount.Text = CStr(CountA * (Val(Access.SaleOrderTargetForm.LabDiscount.Text) + 0) / 10)
        Else
            Access.SaleOrderTargetForm.AllCount.Text = CStr(CountA)
        End If
        Me.Close()
    End Sub

    Private Sub MaterialSelectForSaleOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left += 150
        Me.Top -= 50
    End Sub

End Class
