''' <summary>
''' Searches sales records by salesperson, order number, customer ID and customer name, and lists
''' the matches in Access.SaleMessage.ListView1. The click handler rebuilds the shared SQLStr and
''' SQLParams fields, which FillCarFind then runs as a parameterized query. Load fills the
''' salesperson dropdown from the employee table.
''' </summary>
Public Class SaleFind

  Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
  Dim SQLStr As String = "1=1"
  Dim SQLParams As New List(Of String)
  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    ' Reset before each search so old filters don't carry over; 1=1 lets every condition be
    ' appended alike.
    SQLStr = "1=1"
    SQLParams.Clear()
    If Trim(CmbDutyMan.Text) <> "" Then
      SQLStr += "And 业务员 like ?"
      ' Input "05" becomes "%05%" for a substring match.
      SQLParams.Add("%" + Trim(CmbDutyMan.Text) + "%")
    End If
    If Trim(OrderID.Text) <> "" Then
      SQLStr += "And 单号 like ?"
      SQLParams.Add("%" + Trim(OrderID.Text) + "%")
    End If
    If Trim(GuestID.Text) <> "" Then
      SQLStr += "And 客户编号 like ?"
      SQLParams.Add("%" + Trim(GuestID.Text) + "%")
    End If
    If Trim(GuestName.Text) <> "" Then
      SQLStr += "And 客户名称 like ?"
      SQLParams.Add("%" + Trim(GuestName.Text) + "%")
    End If

    FillCarFind()
  End Sub
  '填写查找结果列表
  Public Sub FillCarFind()
      Dim SQLStr1 As String = "select 单号,客户编号,客户名称,业务员 ,总额,已收,日期,状态,说明 from 销售记录 Where " + SQLStr
    Try
      Dim myData As New OleDb.OleDbDataAdapter(SQLStr1, Access.Connection.Connect)
      For k As Integer = 0 To SQLParams.Count - 1
          ' OleDb binds ? by position, so SQLParams order must match the order the conditions were
          ' appended.
          myData.SelectCommand.Parameters.AddWithValue("?", SQLParams(k))
      Next
      Dim rsdata As New DataSet
      myData.Fill(rsdata)

      Access.SaleMessage.ListView1.Items.Clear()
      For i As Integer = 0 To rsdata.Tables(0).Rows.Count - 1
          Dim Status As String = Trim(rsdata.Tables(0).Rows(i).Item(0))
          Dim CarItem As New ListViewItem(Status, i)
          For j As Integer = 1 To rsdata.Tables(0).Columns.Count - 1
              ' Numeric non-text cells are added as Double; & "" turns null cells into empty
              ' strings, added as text.
              If rsdata.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(rsdata.Tables(0).Rows(i).Item(j) & "")) Then
                  CarItem.SubItems.Add(CDbl(rsdata.Tables(0).Rows(i).Item(j) & ""))
              Else
                  CarItem.SubItems.Add(Trim(rsdata.Tables(0).Rows(i).Item(j) & ""))
              End If
            Next
          Access.SaleMessage.ListView1.Items.AddRange(New ListViewItem() {CarItem})
      Next

      ' The filter is consumed once the list fills, so a new search must rebuild it through
      ' Button2_Click.
      SQLStr = ""
      SQLParams.Clear()
    Catch ex As Exception
      MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
    End Try
  End Sub

  Private Sub SaleFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      ' Any failure is swallowed, leaving the dropdown empty or partly filled.
      Dim Record As OleDb.OleDbDataReader = OperatData.GetRecords("select 姓名 from 员工档案 ")
      CmbDutyMan.Items.Clear()
      Do While Record.Read()
        CmbDutyMan.Items.Add(Record.Item("姓名"))
      Loop
      Record.Close()
    Catch ex As Exception
    End Try
  End Sub
End Class
