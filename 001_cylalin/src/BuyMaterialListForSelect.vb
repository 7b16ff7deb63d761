' A picker lists parts and materials from the database and copies the chosen rows into the
' purchase form's list. Timer1 fires once to load the rows into ListView1 through FillData. The
' select button is enabled only while rows are selected. A click on it adds each selected row with
' the entered quantity and its line cost to Access.BuyTargetForm. It then recomputes that form's
' grand total and closes the picker.
Imports System.Data.OleDb
Public Class BuyMaterialListForSelect
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    Public Sub FillData()
        Dim sqlStr As String
        Dim i, j As Integer
        Dim item As ListViewItem
        Dim ID As String
        sqlStr = "select 编号,名称,车型,进价,售价 from 配件材料"
        Try
            Dim dp As New OleDbDataAdapter(sqlStr, Access.Connection.Connect)
            Dim ds As New DataSet
            dp.Fill(ds)
            ListView1.Items.Clear()
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' The first column becomes the item text and the rest become subitems, so subitem
                ' 1 is the name and subitem 3 is the purchase price.
                ID = Trim(CType(ds.Tables(0).Rows(i).Item(0), String))             '将数据放在ListView中
                item = New ListViewItem(ID, i)
                For j = 1 To ds.Tables(0).Columns.Count - 1
                    ' Appending an empty string turns a null database field into empty text before
                    ' Trim.
                    item.SubItems.Add(Trim(ds.Tables(0).Rows(i).Item(j) & ""))
                Next
                ListView1.Items.AddRange(New ListViewItem() {item})
            Next
        Catch ex As Exception
            ' Any failure while loading shows the same message, and rows already added stay in the
            ' list.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first so the load runs only once.
        Timer1.Enabled = False
        Call FillData()
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If ListView1.SelectedItems.Count > 0 Then
            ButSelect.Enabled = True
        Else
            ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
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
        Dim MaterialCode As String
        Dim index As Integer = 0
        Dim item As ListViewItem
        For index = 0 To ListView1.SelectedItems.Count - 1
            MaterialCode = ListView1.SelectedItems(index).SubItems(0).Text
            item = New ListViewItem(MaterialCode, ListView1.FocusedItem.Index)
            item.SubItems.Add(Trim(ListView1.SelectedItems(index).SubItems(1).Text & ""))
            ' Val reads leading digits and gives 0 for non-numeric text. Quantity 3 at price 12.5
            ' gives a line cost of 37.5.
            item.SubItems.Add(Trim(Str(Val(MaterialNum.Text & ""))))
            item.SubItems.Add(Trim(ListView1.SelectedItems(index).SubItems(3).Text & ""))
            item.SubItems.Add(Trim(Str(Val(MaterialNum.Text & "") * Val(ListView1.SelectedItems(index).SubItems(3).Text & ""))))
            Access.BuyTargetForm.ListView1.Items.AddRange(New ListViewItem() {item})
        Next
        Dim AllCount As Double = 0
        ' Column 4 of every row in the purchase list is summed, including rows added earlier, not
        ' just this selection.
        For index = 0 To Access.BuyTargetForm.ListView1.Items.Count - 1
            AllCount = AllCount + Val(Access.BuyTargetForm.ListView1.Items(index).SubItems(4).Text)
        Next
        Access.BuyTargetForm.AllCount.Text = AllCount
        Me.Close()
    End Sub

    Private Sub BuyMaterialListForSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = Me.Left + 150
        Me.Top = Me.Top - 50
    End Sub
End Class
