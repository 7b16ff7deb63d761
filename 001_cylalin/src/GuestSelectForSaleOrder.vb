' Fills ListView1 with the customer table and hands the chosen customer's ID and name to
' SaleOrderTargetForm. Loading waits for the first tick of a designer-enabled timer, which then
' switches itself off. Two list events keep ButSelect usable only while a row is selected.
' Clicking ButSelect writes the focused row into SaleOrderTargetForm's combo and name box, then
' closes this form.
Imports System.Data.Oledb
Public Class GuestSelectForSaleOrder
    Private OperatData As Wuming.Operation = New Wuming.Operation(Access.Connection.Connect)

    ''' <summary>
    ''' Each row becomes one item: the ID in column 0 is the item text and the later columns are its
    ''' sub-items, in query order. The item's image index equals the row number. Any exception
    ''' raised during the load ends in one "cannot open database" message.
    ''' </summary>
    Public Sub FillData()
        Dim Sqlstr As String
        Sqlstr = "select 客户编号,客户名称,客户类型,备注 from 客户信息"
        Try
            Dim oledataadapter As OleDbDataAdapter = New OleDbDataAdapter(Sqlstr, Access.Connection.Connect)
            Dim Dset As DataSet = New DataSet
            oledataadapter.Fill(Dset)
            ' Clearing here, after Fill returns, means a failed query keeps the previous contents.
            ' An error during the loop leaves only the rows added so far.
            ListView1.Items.Clear()

            Dim Sn As Int32
            For Sn = 0 To Dset.Tables(0).Rows.Count - 1
                Dim oldValue As String
                oldValue = Trim(Dset.Tables(0).Rows(Sn).Item(0))
                Dim ListinViewitem As New ListViewItem(oldValue, Sn)
                Dim L As Int32
                For L = 1 To Dset.Tables(0).Columns.Count - 1
                    ' Appending "" turns DBNull into an empty string; number columns pass
                    ' through CDbl, and text is kept as written, so "007" stays "007".
                    If (Dset.Tables(0).Columns(L).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(Dset.Tables(0).Rows(Sn).Item(L) & ""))) Then
                        ListinViewitem.SubItems.Add(CDbl(Dset.Tables(0).Rows(Sn).Item(L) & ""))
                    Else
                        ListinViewitem.SubItems.Add(Trim(Dset.Tables(0).Rows(Sn).Item(L) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {ListinViewitem})
            Next

        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub GuestSelectForSaleOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Offsets the window 150 pixels to the right and 50 pixels upward from its default spot.
        Me.Left = Me.Left + 150
        Me.Top = Me.Top - 50

    End Sub

    ''' <summary>
    ''' The timer starts enabled from the designer; its first tick disables it and then fills the
    ''' list.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.FillData()
    End Sub

    Private Sub ButSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSelect.Click
        ' Rebuilding the combo from empty gives it three items. The two bracketed fixed options
        ' sit at indexes 0 and 1, followed by the selected customer ID at index 2.
        SaleOrderTargetForm.CmbGuestID.Items.Clear()
        SaleOrderTargetForm.CmbGuestID.Items.Add("[临时客户]")
        SaleOrderTargetForm.CmbGuestID.Items.Add("[浏览....]")

        SaleOrderTargetForm.CmbGuestID.Items.Add(ListView1.FocusedItem.SubItems(0).Text & "")
        SaleOrderTargetForm.CmbGuestID.Text = ListView1.FocusedItem.SubItems(0).Text & ""
        ' The name comes from sub-item 1, the 客户名称 column of the query.
        SaleOrderTargetForm.GuestName.Text = ListView1.FocusedItem.SubItems(1).Text & ""

        Me.Close()
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If (ListView1.SelectedItems.Count > 0) Then
            Me.ButSelect.Enabled = True
        Else
            Me.ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The three checks reduce to "enabled exactly while some row is selected". For example, a
        ' selection with the button off hits the second check and turns it on.
        If (ListView1.SelectedItems.Count > 0 And Me.ButSelect.Enabled = True) Then
            Exit Sub
        End If
        If (ListView1.SelectedItems.Count > 0 And Me.ButSelect.Enabled = False) Then
            Me.ButSelect.Enabled = True
            Exit Sub
        End If
        If (ListView1.SelectedItems.Count <= 0 And Me.ButSelect.Enabled = True) Then
            Me.ButSelect.Enabled = False
        Else
            Me.ButSelect.Enabled = False
        End If
    End Sub
End Class
