Imports System.Data.OleDb.OleDbDataAdapter
Public Class BuyListForBackBuy
    ''' <summary>
    ''' Database helper used only by ButSelect_Click to look up whether an order already has a
    ''' return record.
    ''' </summary>
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)

    Public Sub FillData()
        Dim strsql As String
        ' Column order matters: column 0 becomes each item's text, and columns 1–5 become SubItems
        ' 1–5. So the status column is SubItems(5), which ButSelect_Click reads.
        strsql = "select 单号,供应商名称,导购员,总额,日期 ,状态 from 采购记录"
        Try
            Dim myAdapter As New OleDb.OleDbDataAdapter(strsql, Access.Connection.Connect)
            Dim MyDataSet As New DataSet
            myAdapter.Fill(MyDataSet)
            ListView1.Items.Clear()
            For i As Integer = 0 To MyDataSet.Tables(0).Rows.Count - 1
                Dim StrCode As String = Trim(MyDataSet.Tables(0).Rows(i).Item(0))
                Dim LstT As New ListViewItem(StrCode, i)
                For n As Integer = 1 To MyDataSet.Tables(0).Columns.Count - 1
                    ' Only non-string columns that look numeric pass through CDbl. For example, a
                    ' total of 12.50 is shown as 12.5. Text columns such as order numbers keep
                    ' their exact characters, including leading zeros.
                    If (MyDataSet.Tables(0).Columns(n).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(MyDataSet.Tables(0).Rows(i).Item(n) & ""))) Then
                        LstT.SubItems.Add(CDbl(MyDataSet.Tables(0).Rows(i).Item(n) & ""))
                    Else
                        LstT.SubItems.Add(Trim(MyDataSet.Tables(0).Rows(i).Item(n) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {LstT})
            Next
        Catch ex As Exception
            ' Any failure shows the same connection message, whether it happens while connecting,
            ' querying or building rows. Rows added before the failure stay in the list.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is turned off first, so the list loads once, after the form has been shown.
        Timer1.Enabled = False
        FillData()
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' The select button is usable only while a row is selected.
        If ListView1.SelectedItems.Count > 0 Then
            ButSelect.Enabled = True
        Else
            ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Every branch comes down to setting ButSelect.Enabled to whether at least one row is
        ' selected.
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
        ' Doubling single quotes keeps the order number a valid SQL literal. If the lookup returns
        ' the same trimmed number, a return already exists for this order.
        If OperatData.GetUniqueValue("select 单号 from 采购退货记录 where 单号='" & Replace(Trim(ListView1.FocusedItem.Text), "'", "''") & "'") = Trim(ListView1.FocusedItem.Text) Then
            MsgBox("此单已经退货，请重新选择！", MsgBoxStyle.Information, "提示")
            Exit Sub
        ElseIf Trim(ListView1.FocusedItem.SubItems(5).Text) <> "已审" Then
            MsgBox("未审记录无法退货，请重新选择或直接修改采购单！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim Stringsql As String
        ' The target combo box is reset to the browse placeholder plus the chosen order, and the
        ' chosen order is made current.
        Access.BackBuyTargetForm.OrderID.Items.Clear()
        Access.BackBuyTargetForm.OrderID.Items.Add("[浏览....]")
        Access.BackBuyTargetForm.OrderID.Items.Add(Trim("" & ListView1.FocusedItem.Text & ""))
        Access.BackBuyTargetForm.OrderID.Text = Trim("" & ListView1.FocusedItem.Text & "")
        ' This fills the target form's list with the order's part lines. Numbers are converted the
        ' same way as in FillData.
        Stringsql = "select 配件编号,配件名称,数量,单价,总额 from 采购配件材料 Where 单号='" & Replace(Trim("" & ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Try
            Dim myAdapter As New OleDb.OleDbDataAdapter(Stringsql, Access.Connection.Connect)
            Dim MyDataSet As New DataSet
            myAdapter.Fill(MyDataSet)
            Access.BackBuyTargetForm.ListView1.Items.Clear()
            For i As Integer = 0 To MyDataSet.Tables(0).Rows.Count - 1
                Dim StrCode As String = Trim(MyDataSet.Tables(0).Rows(i).Item(0))
                Dim LstT As New ListViewItem(StrCode, i)
                For n As Integer = 1 To MyDataSet.Tables(0).Columns.Count - 1
                    If (MyDataSet.Tables(0).Columns(n).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(MyDataSet.Tables(0).Rows(i).Item(n) & ""))) Then
                        LstT.SubItems.Add(CDbl(MyDataSet.Tables(0).Rows(i).Item(n) & ""))
                    Else
                        LstT.SubItems.Add(Trim(MyDataSet.Tables(0).Rows(i).Item(n) & ""))
                    End If
                Next
                Access.BackBuyTargetForm.ListView1.Items.AddRange(New ListViewItem() {LstT})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
        ' The form closes even when loading the part lines failed.
        Me.Close()
    End Sub

    Private Sub BuyListForBackBuy_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' If no order was picked, the text is still the placeholder. In that case the target combo
        ' is reset to hold only the placeholder.
        If Access.BackBuyTargetForm.OrderID.Text = "[浏览....]" Then
            Access.BackBuyTargetForm.OrderID.Items.Clear()
            Access.BackBuyTargetForm.OrderID.Items.Add("[浏览....]")
        End If
    End Sub

    Private Sub BuyListForBackBuy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is moved 150 pixels right and 50 pixels up from its starting position.
        Me.Left = Me.Left + 150
        Me.Top = Me.Top - 50
    End Sub
End Class
