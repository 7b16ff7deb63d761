''' <summary>
''' Searches purchase orders and shows the matches in the list view on the BuyOrderMessage form. On
''' load, the salesperson combo is filled with names from the employee table. The search button
''' rebuilds the shared SQLStr filter from the non-empty fields and calls FillCarFind. FillCarFind
''' reads matching 采购订单 rows and writes each one as a list item. Because FillCarFind clears SQLStr
''' after a successful fill, the filter must be rebuilt before each call.
''' </summary>
Public Class BuyOrderFind
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    Dim SQLStr As String = "1=1"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SQLStr = "1=1"
        ' Each non-empty field adds a substring LIKE condition. Doubling single quotes keeps a
        ' typed apostrophe inside the literal, so O'Neil becomes O''Neil.
        If Trim(CmbBuyMan.Text) <> "" Then SQLStr = SQLStr & "And 导购员 like '%" & Replace(Trim(CmbBuyMan.Text), "'", "''") & "%'"
        If Trim(OrderID.Text) <> "" Then SQLStr = SQLStr & "And 单号 like '%" & Replace(Trim(OrderID.Text), "'", "''") & "%'"
        If Trim(ProviderID.Text) <> "" Then SQLStr = SQLStr & "And 供应商编号 like '%" & Replace(Trim(ProviderID.Text), "'", "''") & "%'"
        If Trim(ProviderName.Text) <> "" Then SQLStr = SQLStr & "And 供应商名称 like '%" & Replace(Trim(ProviderName.Text), "'", "''") & "%'"
        FillCarFind()
    End Sub
    Public Sub FillCarFind()
        Dim str As String = "select 单号,供应商编号,供应商名称,导购员 ,总额,已付,日期,状态,说明 from 采购订单 Where " & SQLStr
        Try
            Dim da As New OleDb.OleDbDataAdapter(str, Access.Connection.Connect)
            Dim ds As New DataSet
            Dim Newcol As Integer, rowint As Integer
            da.Fill(ds)
            ' The list is cleared before filling, so results replace the previous search rather
            ' than adding to it.
            Access.BuyOrderMessage.ListView1.Items.Clear()
            For rowint = 0 To ds.Tables(0).Rows.Count - 1
                ' The first column, the order number, becomes the item text, and the other columns
                ' become subitems in query order.
                Dim A As String = Trim(ds.Tables(0).Rows(rowint)(0))
                Dim lvi As New ListViewItem(Trim(A), rowint)
                For Newcol = 1 To ds.Tables(0).Columns.Count - 1
                    ' Appending "" turns DBNull into empty text; number columns, not text ones
                    ' such as the supplier code, go through CDbl, so "12.50" shows as 12.5.
                    If ds.Tables(0).Columns(Newcol).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(ds.Tables(0).Rows(rowint)(Newcol) & "")) Then
                        lvi.SubItems.Add(CStr(CDbl(ds.Tables(0).Rows(rowint)(Newcol) & "")))
                    Else
                        lvi.SubItems.Add(Trim(ds.Tables(0).Rows(rowint)(Newcol) & ""))
                    End If
                Next Newcol
                Access.BuyOrderMessage.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi})
            Next
            ' After this, SQLStr is empty, so callers start the filter again from "1=1", as
            ' Button2_Click does.
            SQLStr = ""
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub BuyOrderFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Rstd As OleDb.OleDbDataReader = Nothing
        Try
            ' Errors here are swallowed, so the combo keeps any names added before the failure.
            Rstd = OperatData.GetRecords("select 姓名 from 员工档案 ")
            CmbBuyMan.Items.Clear()
            While Rstd.Read
                CmbBuyMan.Items.Add(Rstd("姓名"))
            End While
        Catch ex As Exception

        Finally
            If Rstd IsNot Nothing Then Rstd.Close()
        End Try
    End Sub

End Class
