Public Class BackSaleFind
    ''' <summary>
    ''' Shared data helper; in this form it is used only at load to read the employee names for the
    ''' dropdown.
    ''' </summary>
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    ''' <summary>
    ''' Filter text placed after Where; it starts as the always-true "1=1", so with no criteria
    ''' every return record is listed.
    ''' </summary>
    Dim SQLStr As String = "1=1"
    ''' <summary>
    ''' Values for the ? placeholders in SQLStr; they must be added in the same order as their
    ''' conditions.
    ''' </summary>
    Dim SQLParams As New List(Of String)
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reset both together so criteria from an earlier search do not pile up.
        SQLStr = "1=1"
        SQLParams.Clear()

        If Trim(CmbDutyMan.Text) <> "" Then
            SQLStr = SQLStr & "And 退货员 like ?"
            ' Wrapping in % gives a substring match, so "5" finds 105 and 58.
            SQLParams.Add("%" & Trim(CmbDutyMan.Text) & "%")
        End If

        If Trim(OrderID.Text) <> "" Then
            SQLStr = SQLStr & "And 单号 like ?"
            SQLParams.Add("%" & Trim(OrderID.Text) & "%")
        End If
        If Trim(GuestID.Text) <> "" Then
            SQLStr = SQLStr & "And 客户编号 like ?"
            SQLParams.Add("%" & Trim(GuestID.Text) & "%")
        End If
        If Trim(GuestName.Text) <> "" Then
            SQLStr = SQLStr & "And 客户名称 like ?"
            SQLParams.Add("%" & Trim(GuestName.Text) & "%")
        End If

        FillCarFind()
    End Sub

    Public Sub FillCarFind()
        Dim sql1 As String = "select 单号,客户编号,客户名称,退货员 ,总额,已付,日期,状态,说明 from 销售退货记录 Where " & SQLStr
        Try
            Dim Adp As New System.Data.OleDb.OleDbDataAdapter(sql1, Access.Connection.Connect)
            For Each param As String In SQLParams
                ' OleDb binds ? placeholders by position and ignores the name, so list order
                ' decides which value fills which slot.
                Adp.SelectCommand.Parameters.AddWithValue("?", param)
            Next
            Dim ds As New DataSet
            Adp.Fill(ds)
            Access.BackSaleMessage.ListView1.Items.Clear()

            Dim num As Integer

            For num = 0 To ds.Tables(0).Rows.Count - 1
                Dim FindKey As String = Trim(ds.Tables(0).Rows(num).Item(0))
                ' Column 0 becomes the item text, and the row index is also passed as its image
                ' index.
                Dim lstvList As New ListViewItem(FindKey, num)
                Dim f As Integer
                For f = 1 To ds.Tables(0).Columns.Count - 1
                    ' Appending "" turns DBNull into empty text; non-string numeric values go
                    ' through CDbl, so 12.50 is shown as "12.5".
                    If ds.Tables(0).Columns(f).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(ds.Tables(0).Rows(num).Item(f) & "")) Then
                        lstvList.SubItems.Add(CStr(CDbl(ds.Tables(0).Rows(num).Item(f) & "")))
                    Else
                        lstvList.SubItems.Add(Trim(ds.Tables(0).Rows(num).Item(f) & ""))
                    End If

                Next
                Access.BackSaleMessage.ListView1.Items.AddRange(New ListViewItem() {lstvList})
            Next
            ' Cleared only after a successful fill; if an exception is thrown, the filter is kept.
            SQLStr = ""
            SQLParams.Clear()
        Catch ex As Exception
            ' Any failure, including a bad query, shows this same message.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub BackSaleFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As OleDb.OleDbDataReader = Nothing
        Try
            cn = OperatData.GetRecords("select 姓名 from 员工档案 ")
            CmbDutyMan.Items.Clear()
            ' Errors while reading are ignored, which can leave the list partly filled; Finally
            ' still closes the reader.
            While cn.Read()
                CmbDutyMan.Items.Add(cn.Item("姓名"))
            End While
        Catch ex As Exception
        Finally
            If cn IsNot Nothing Then cn.Close()
        End Try
    End Sub
End Class
