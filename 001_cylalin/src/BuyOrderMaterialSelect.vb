' Shows the parts in the 配件材料 table in a ListView and lets the user add the selected parts, with a
' quantity, to the list on Access.BuyOrderTargetForm. A timer tick loads the data once after the
' form opens. The select button is enabled only while something is selected. Clicking it appends
' one row per selected part, recomputes the total in the target form's AllCount, and closes this
' form.
Imports Wuming
Public Class BuyOrderMaterialSelect
    Dim OperatData As New Operation(Access.Connection.Connect)
    Sub FillData()
        Dim str As String = "select 编号,名称,车型,进价,售价 from 配件材料"
        Try
            Dim OleDbDataAdapter1 As New System.Data.OleDb.OleDbDataAdapter(str, Access.Connection.Connect)
            Dim ds As New DataSet
            OleDbDataAdapter1.Fill(ds)
            ListView1.Items.Clear()
            Dim i As Integer, j As Integer
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' Column 0 (编号) becomes the item text and the other columns become subitems in
                ' query order, so subitem 1 is 名称 and subitem 3 is 进价, which ButSelect_Click
                ' depends on.
                Dim MyString As String = Trim(ds.Tables(0).Rows(i).Item(0))
                Dim Mydata As New ListViewItem(MyString, i)
                For j = 1 To ds.Tables(0).Columns.Count - 1
                    ' Appending "" turns DBNull into an empty string, so empty cells go through
                    ' the text branch.
                    If ds.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(ds.Tables(0).Rows(i).Item(j) & "")) Then
                        Mydata.SubItems.Add(CDbl(ds.Tables(0).Rows(i).Item(j) & ""))
                    Else
                        Mydata.SubItems.Add(Trim(ds.Tables(0).Rows(i).Item(j) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {Mydata})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first, so the list is loaded only once.
        Timer1.Enabled = False
        FillData()
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If ListView1.SelectedItems.Count > 0 Then
            ButSelect.Enabled = True
        Else
            ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' These checks keep the button enabled exactly while a row is selected, and set Enabled
        ' only when it would change.
        If ListView1.SelectedItems.Count > 0 And ButSelect.Enabled Then Exit Sub
        If ListView1.SelectedItems.Count > 0 And Not ButSelect.Enabled Then ButSelect.Enabled = True
        If ListView1.SelectedItems.Count <= 0 And ButSelect.Enabled Then ButSelect.Enabled = False
    End Sub

    Private Sub ButSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSelect.Click
        Dim TotalMoney As Double
        Dim i As Integer = 0, LiItem As ListViewItem, MaterialCodeA As String
        With ListView1
            For i = 0 To .SelectedItems.Count - 1
                MaterialCodeA = .SelectedItems(i).SubItems(0).Text
                LiItem = New ListViewItem(MaterialCodeA, .FocusedItem.Index)
                LiItem.SubItems.Add(Trim(.SelectedItems(i).SubItems(1).Text & ""))
                ' Val turns non-numeric quantity text into 0, and the same quantity is used for
                ' every selected part.
                LiItem.SubItems.Add(Trim(Str(Val(MaterialNum.Text & ""))))
                LiItem.SubItems.Add(Trim(.SelectedItems(i).SubItems(3).Text & ""))
                ' The amount is the quantity times the purchase price; for example, a quantity of
                ' 3 and a price of 12.5 give "37.5".
                LiItem.SubItems.Add(Trim(Str(Val(MaterialNum.Text & "") * Val(.SelectedItems(i).SubItems(3).Text & ""))))
                Access.BuyOrderTargetForm.ListView1.Items.AddRange(New ListViewItem() {LiItem})
            Next i
        End With
        ' The total covers every row in the target list, including rows added by earlier
        ' selections.
        TotalMoney = 0
        With Access.BuyOrderTargetForm.ListView1
            For i = 0 To .Items.Count - 1
                TotalMoney = TotalMoney + Val(.Items(i).SubItems(4).Text)
            Next i
        End With
        Access.BuyOrderTargetForm.AllCount.Text = TotalMoney
        Me.Close()
    End Sub

    Private Sub BuyOrderMaterialSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left += 150
        Me.Top -= 50
    End Sub
End Class
