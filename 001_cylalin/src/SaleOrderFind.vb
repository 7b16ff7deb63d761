' Searches sales orders and shows the matches on the SaleOrderMessage form's list. Button2_Click
' builds a WHERE condition in SQLStr from four text fields, then calls FillCarFind. FillCarFind
' wraps that condition in a SELECT on 销售订单 and fills ListView1 row by row. On load, the
' salesperson combo is filled from 员工档案.
Imports Wuming
Imports System.Data.OleDb
Public Class SaleOrderFind
    Private OperatData As New Wuming.Operation(Access.Connection.Connect)
    ''' <summary>
    ''' Holds only the WHERE condition until FillCarFind turns it into the whole query; the "1=1"
    ''' start lets every filter be appended with And.
    ''' </summary>
    Dim SQLStr As String = "1=1"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reset first so filters from an earlier search do not pile up.
        SQLStr = "1=1"
        If Trim(CmbDutyMan.Text) <> "" Then
            ' Doubling single quotes keeps input such as O'Neil inside the literal, and %text%
            ' matches it anywhere in the field.
            SQLStr = SQLStr & "And 业务员 like '%" & Replace(Trim(CmbDutyMan.Text), "'", "''") & "%'"
        End If
        If Trim(OrderID.Text) <> "" Then
            SQLStr = SQLStr & "And 单号 like '%" & Replace(Trim(OrderID.Text), "'", "''") & "%'"
        End If
        If Trim(GuestID.Text) <> "" Then
            SQLStr = SQLStr & "And 客户编号 like '%" & Replace(Trim(GuestID.Text), "'", "''") & "%'"
        End If
        If Trim(GuestName.Text) <> "" Then
            SQLStr = SQLStr & "And 客户名称 like '%" & Replace(Trim(GuestName.Text), "'", "''") & "%'"
        End If
        FillCarFind()
    End Sub
    Public Sub FillCarFind()
        ' Expects SQLStr to hold just a condition, as Button2_Click leaves it.
        SQLStr = "select 单号,客户编号,客户名称,业务员 ,总额,已收,日期,状态,说明 from 销售订单 Where " & SQLStr

        Try
            Dim Myconn As OleDbConnection
            Myconn = Access.Connection.Connect
            Dim Mydata As OleDbDataAdapter
            Mydata = New OleDbDataAdapter(SQLStr, Myconn)
            Dim Myds As DataSet = New DataSet
            Mydata.Fill(Myds)
            Dim RowIndex As Integer
            Access.SaleOrderMessage.ListView1.Items.Clear()
            For RowIndex = 0 To Myds.Tables(0).Rows.Count - 1
                ' Column 0 (单号) becomes the item text, and the remaining columns become subitems.
                Dim OrderNumber As String = Trim(Myds.Tables(0).Rows(RowIndex).Item(0))
                Dim cust2 As New ListViewItem(OrderNumber, RowIndex)
                Dim ColumnIndex As Integer
                For ColumnIndex = 1 To Myds.Tables(0).Columns.Count - 1
                    ' Non-string columns with numeric text are added through CDbl, so "12.50"
                    ' shows as 12.5. A null becomes "" through & "" and is added as text.
                    If Myds.Tables(0).Columns(ColumnIndex).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(Myds.Tables(0).Rows(RowIndex).Item(ColumnIndex) & "")) Then
                        cust2.SubItems.Add(CDbl(Myds.Tables(0).Rows(RowIndex).Item(ColumnIndex) & ""))
                    Else
                        cust2.SubItems.Add(Trim(Myds.Tables(0).Rows(RowIndex).Item(ColumnIndex) & ""))
                    End If
                Next
                Access.SaleOrderMessage.ListView1.Items.AddRange(New ListViewItem() {cust2})
            Next
            SQLStr = ""
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub
    Private Sub SaleOrderFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim Rec As OleDbDataReader
            ' Any error here is swallowed, which can leave the combo empty or partly filled.
            Rec = OperatData.GetRecords("select 姓名 from 员工档案 ")
            CmbDutyMan.Items.Clear()
            While Rec.Read()
                CmbDutyMan.Items.Add(Rec("姓名"))
            End While
            Rec.Close()

        Catch ex As Exception
        End Try

    End Sub
End Class
