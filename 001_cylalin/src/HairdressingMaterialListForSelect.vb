' A picker dialog that lists rows of the 配件材料 table and appends the chosen ones as sale lines on
' Access.SaleTargetForm. Timer1's first tick loads the list, and the selection handlers keep
' ButSelect enabled only while rows are selected. On click, each selected row's stock is checked
' against the quantity in MaterialNum. Each row that passes is added to the target list, and the
' target's discounted total is then recalculated.
Imports Wuming
Imports System.Data.OleDb
Public Class HairdressingMaterialListForSelect
    Dim OperatData As Operation
    Sub New()
        '该调用是 Windows 窗体设计器所必需的。
        OperatData = New Operation(Access.Connection.Connect)
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Public Sub FillData()
        Dim sql As String
        ' ButSelect_Click depends on this column order: subitem 0 is the code, subitem 1 is the
        ' name and subitem 4 is the selling price.
        sql = "select 编号,名称,车型,进价,售价 from 配件材料"

        Dim da As New OleDb.OleDbDataAdapter(sql, Access.Connection.Connect)
        Dim ds As New DataSet
        Try
            da.Fill(ds)
            Me.ListView1.Items.Clear()
            Dim i, j As Integer
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Dim strSerialNumber As String
                strSerialNumber = Trim(ds.Tables(0).Rows.Item(i).Item(0))
                ' The second argument sets the image index to the row number.
                Dim itemView As New ListViewItem(strSerialNumber, i)
                For j = 1 To ds.Tables(0).Columns.Count - 1
                    ' Non-string columns holding numeric text are added through CDbl, so a price
                    ' of 12.50 shows as 12.5. Everything else, including nulls (which become empty
                    ' through the & ""), is added as trimmed text.
                    If ds.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(ds.Tables(0).Rows.Item(i).Item(j) & "")) Then
                        itemView.SubItems.Add(CDbl(ds.Tables(0).Rows.Item(i).Item(j) & ""))
                    Else
                        itemView.SubItems.Add(Trim(ds.Tables(0).Rows.Item(i).Item(j) & ""))
                    End If
                Next
                Me.ListView1.Items.AddRange(New ListViewItem() {itemView})
            Next

        Catch ex As Exception
            ' Any failure shows this one message, including one raised partway through filling
            ' rows. The list has already been cleared by then, so it may be left partly filled.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    ''' <summary>
    ''' Stops the timer on the first tick and loads the list, so the query runs once per dialog.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        FillData()
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If Me.ListView1.SelectedItems.Count > 0 Then
            Me.ButSelect.Enabled = True
        Else
            Me.ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The first branch is empty because the button is already enabled.
        If Me.ListView1.SelectedItems.Count > 0 And Me.ButSelect.Enabled = True Then

        ElseIf Me.ListView1.SelectedItems.Count > 0 And Me.ButSelect.Enabled = False Then
            Me.ButSelect.Enabled = True
        ElseIf Me.ListView1.SelectedItems.Count <= 0 And Me.ButSelect.Enabled = True Then
            Me.ButSelect.Enabled = False
        Else
            Me.ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ButSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSelect.Click
        Dim i As Integer = 0
        For i = 0 To ListView1.SelectedItems.Count - 1
            Dim MaterialCode As String
            ' Single quotes are doubled so that a code containing an apostrophe stays inside the
            ' SQL string literal of the queries below.
            Dim strCode As String = Replace(ListView1.SelectedItems(i).SubItems(0).Text, "'", "''")
            '进货   
            Dim inHairdressing As Double
            inHairdressing = Val(OperatData.GetUniqueValue("select sum(数量) ,配件编号 from 采购配件材料 where 配件编号='" & strCode & "' group by 配件编号")) - _
                Val(OperatData.GetUniqueValue("select sum(数量) ,配件编号 from 采购退货配件材料 where 配件编号='" & strCode & "' group by 配件编号"))
            '卖出
            Dim outHairdressing As Double
            outHairdressing = Val(OperatData.GetUniqueValue("select sum(数量) ,材料编号 from 销售记录材料 where 材料编号='" & strCode & "' group by 材料编号")) - _
                Val(OperatData.GetUniqueValue("select sum(数量) ,材料编号 from 销售退货记录材料 where 材料编号='" & strCode & "' group by 材料编号"))
            ' Available stock is purchases minus purchase returns, minus sales net of sales
            ' returns. For example, 10 − 2 − (5 − 1) = 4, so requesting 5 gives −1 and aborts.
            ' Rows already added earlier in this loop remain, and the total is not recalculated.
            If inHairdressing - outHairdressing - Val(MaterialNum.Text) < 0 Then
                MsgBox("编号" & ListView1.SelectedItems(i).SubItems(0).Text & "的配件库存量不足！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            MaterialCode = ListView1.SelectedItems(i).SubItems(0).Text
            ' Every added line takes the focused item's index as its image index.
            Dim ItemLV As New ListViewItem(MaterialCode, ListView1.FocusedItem.Index)
            ItemLV.SubItems.Add(Trim(ListView1.SelectedItems(i).SubItems(1).Text & ""))
            ' Str puts a leading space before positive numbers, so Trim is needed: "3" becomes "
            ' 3" and then "3".
            ItemLV.SubItems.Add(Trim(Str(Val(MaterialNum.Text & ""))))
            ItemLV.SubItems.Add(Trim(ListView1.SelectedItems(i).SubItems(4).Text & ""))
            ' The line amount is quantity times selling price, for example 3 × 12.5 = 37.5.
            ItemLV.SubItems.Add(Trim(Str(Val(MaterialNum.Text & "") * Val(ListView1.SelectedItems(i).SubItems(4).Text & ""))))
            Access.SaleTargetForm.ListView1.Items.AddRange(New ListViewItem() {ItemLV})
        Next
        Dim j As Integer
        Dim sum As Double
        sum = 0
        ' The total covers every line in the target list, not only the lines just added.
        For j = 0 To Access.SaleTargetForm.ListView1.Items.Count - 1
            sum = sum + Val(Access.SaleTargetForm.ListView1.Items.Item(j).SubItems(4).Text)
        Next
        ' The discount is in tenths, so 8 means 80%: a sum of 200 becomes 160. Values of 0 or
        ' below, or 10 or above, leave the sum undiscounted.
        If Val(Access.SaleTargetForm.LabDiscount.Text) + 0 > 0 And Val(Access.SaleTargetForm.LabDiscount.Text) + 0 < 10 Then
            Access.SaleTargetForm.AllCount.Text = sum * (Val(Access.SaleTargetForm.LabDiscount.Text) + 0) / 10
        Else
            Access.SaleTargetForm.AllCount.Text = sum
        End If
        Me.Close()
    End Sub

    Private Sub HairdressingMaterialListForSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This shifts the dialog 150 right and 50 up from where it would otherwise open.
        Me.Left = Me.Left + 150
        Me.Top = Me.Top - 50
    End Sub
End Class
