''' <summary>
''' Lists every sales record and lets the user pick one to start a sales return. The list is loaded
''' once, when Timer1 first ticks. ButSelect is enabled only while a row is selected. On click, the
''' chosen order must not already be in 销售退货记录 and must have status "已审". Its number and item lines
''' are then copied into BackSaleTargetForm's OrderID combo and ListView1, and this form closes.
''' FormClosed resets that combo when no order was chosen.
''' </summary>
Public Class SaleListForBackSale
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Only used for the single-value lookup that checks whether the chosen order was already
    ''' returned.
    ''' </summary>
    Dim OperatData As New Wuming.Operation(Connection.Connect)
    Sub FillData()

        Dim SelectStr As String = "select 单号,客户名称,业务员,总额,日期 ,状态 from 销售记录"
        Try
            Dim Provider As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(SelectStr, Connection.Connect)
            Dim DataSet As New System.Data.DataSet
            Provider.Fill(DataSet)
            Me.ListView1.Items.Clear()
            Dim i As Int32
            For i = 0 To DataSet.Tables(0).Rows.Count - 1
                ' Column 0, the order number, becomes the item text. The loop index i is passed as
                ' the item's image index.
                Dim strValue As String = Trim(DataSet.Tables(0).Rows(i).Item(0))
                Dim item As New ListViewItem(strValue, i)
                Dim j As Int32
                For j = 1 To DataSet.Tables(0).Columns.Count - 1
                    ' Non-string columns holding numeric text go through Val, so a stored 12.50
                    ' shows as 12.5. Other values, including nulls turned into "" by the & "", are
                    ' shown as trimmed text.
                    If DataSet.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(DataSet.Tables(0).Rows(i).Item(j) & "")) Then
                        item.SubItems.Add(Val(DataSet.Tables(0).Rows(i).Item(j) & ""))
                    Else
                        item.SubItems.Add(Trim(DataSet.Tables(0).Rows(i).Item(j) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {item})
            Next
        Catch Ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    ''' <summary>
    ''' The timer fires once after the form opens, stops and then loads the list, so the list is not
    ''' reloaded on every tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Call FillData()
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' Mouse-up rechecks the selection so the button follows clicks that do not change the
        ' selected index.
        If ListView1.SelectedItems.Count > 0 Then
            ButSelect.Enabled = True
        Else
            ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The empty first branch leaves an enabled button as is. Across the four branches, the
        ' button ends up enabled exactly when at least one item is selected.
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
        ' Reads FocusedItem rather than SelectedItems. Single quotes are doubled so the literal
        ' stays intact.
        If OperatData.GetUniqueValue("select 单号 from 销售退货记录 where 单号='" & Replace(Trim$(ListView1.FocusedItem.Text), "'", "''") & "'") = Trim$(ListView1.FocusedItem.Text) Then
            MsgBox("此单已经退货，请重新选择！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' SubItems(5) is the 状态 column, the sixth field in FillData's select list.
        If Not (Trim(ListView1.FocusedItem.SubItems(5).Text) = "已审") Then
            MsgBox("未审记录无法退货，请重新选择或直接修改采购单！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        BackSaleTargetForm.OrderID.Items.Clear()
        ' The placeholder entry goes first; FormClosed compares the combo text against this same
        ' string.
        BackSaleTargetForm.OrderID.Items.Add("[浏览....]")
        BackSaleTargetForm.OrderID.Items.Add(Trim(ListView1.FocusedItem.Text & ""))
        BackSaleTargetForm.OrderID.Text = Trim(ListView1.FocusedItem.Text & "")
        Dim SelectStr As String = "select 材料编号,材料名称,数量,单价,金额 from 销售记录材料 Where 单号=?"
        Try
            Dim Provider As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(SelectStr, Connection.Connect)
            ' OleDb binds ? markers by position, so only the order of added parameters matters,
            ' not the name.
            Provider.SelectCommand.Parameters.AddWithValue("@单号", Trim(ListView1.FocusedItem.Text & ""))
            Dim DataSet As New System.Data.DataSet
            Provider.Fill(DataSet)
            BackSaleTargetForm.ListView1.Items.Clear()
            Dim i As Int32
            For i = 0 To DataSet.Tables(0).Rows.Count - 1
                Dim strValue As String = Trim(DataSet.Tables(0).Rows(i).Item(0))
                Dim item As New ListViewItem(strValue, i)
                Dim j As Int32
                For j = 1 To DataSet.Tables(0).Columns.Count - 1
                    If DataSet.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(DataSet.Tables(0).Rows(i).Item(j) & "")) Then
                        item.SubItems.Add(Val(DataSet.Tables(0).Rows(i).Item(j) & ""))
                    Else
                        item.SubItems.Add(Trim(DataSet.Tables(0).Rows(i).Item(j) & ""))
                    End If
                Next
                BackSaleTargetForm.ListView1.Items.AddRange(New ListViewItem() {item})
            Next
        Catch Ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
        ' Closes even when the item load failed. OrderID.Text already holds the order number, so
        ' FormClosed keeps the combo entries.
        Me.Close()
    End Sub

    Private Sub SaleListForBackSale_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing without choosing an order leaves only the placeholder in the combo.
        If BackSaleTargetForm.OrderID.Text = "[浏览....]" Then
            BackSaleTargetForm.OrderID.Items.Clear()
            BackSaleTargetForm.OrderID.Items.Add("[浏览....]")
        End If
    End Sub

    Private Sub SaleListForBackSale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Shifts the form 150 pixels right and 50 up from where it first appears.
        Me.Left = Me.Left + 150
        Me.Top = Me.Top - 50
    End Sub
End Class
