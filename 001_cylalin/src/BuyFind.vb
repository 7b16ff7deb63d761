''' <summary>
''' Searches purchase records by four text filters and shows the matches in the ListView on
''' Access.BuyMessage. On load, the buyer combo box is filled with employee names. Button2_Click
''' rebuilds the shared SQLStr from "1=1", adding one LIKE clause for each non-empty box, then calls
''' FillCarFind. FillCarFind runs the query with that filter, replaces the list rows, and empties
''' SQLStr after a successful fill.
''' </summary>
Public Class BuyFind

    '创建数据库连接实例
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    'SQL命令字符串
    Dim SQLStr As String = "1=1"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Starting from "1=1" lets every condition be joined with " And " whether or not an
        ' earlier one was added; typing only "A1" as the order number gives "1=1 And 单号 like
        ' '%A1%'".
        SQLStr = "1=1"
        If Trim(Me.CmbBuyMan.Text) <> "" Then
            ' Doubling single quotes keeps a typed quote inside the literal, so O'Brien is sent as
            ' O''Brien.
            SQLStr = SQLStr & " And 导购员 like '%" & Replace(Trim(Me.CmbBuyMan.Text), "'", "''") & "%'"
        End If
        If Trim(Me.OrderID.Text) <> "" Then
            SQLStr = SQLStr & " And 单号 like '%" & Replace(Trim(Me.OrderID.Text), "'", "''") & "%'"
        End If
        If Trim(Me.ProviderID.Text) <> "" Then
            SQLStr = SQLStr & " And 供应商编号 like '%" & Replace(Trim(Me.ProviderID.Text), "'", "''") & "%'"
        End If
        If Trim(Me.ProviderName.Text) <> "" Then
            SQLStr = SQLStr & " And 供应商名称 like '%" & Replace(Trim(Me.ProviderName.Text), "'", "''") & "%'"
        End If
        FillCarFind()
    End Sub
    Public Sub FillCarFind()

        Dim strTemp As String = "select 单号,供应商编号,供应商名称,导购员 ,总额,已付,日期,状态,说明 from 采购记录 Where " & SQLStr
        Dim dad As OleDb.OleDbDataAdapter
        Dim i As Integer
        Dim j As Integer
        Dim dsd As DataSet
        Dim Lvi As ListViewItem
        Dim strtempID As String

        Try
            dad = New OleDb.OleDbDataAdapter(strTemp, Access.Connection.Connect)
            dsd = New DataSet
            dad.Fill(dsd)

            Access.BuyMessage.ListView1.Items.Clear()

            For i = 0 To dsd.Tables(0).Rows.Count - 1
                strtempID = Trim(dsd.Tables(0).Rows(i).Item(0))
                ' The first column becomes the item text, and the image index follows the row
                ' number.
                Lvi = New ListViewItem(strtempID, i)

                For j = 1 To dsd.Tables(0).Columns.Count - 1
                    ' & "" turns DBNull into "". Number columns are shown as a Double; text keeps
                    ' its form, so a supplier code "007" stays "007".
                    If dsd.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(dsd.Tables(0).Rows(i).Item(j) & "")) Then
                        Lvi.SubItems.Add(CDbl((dsd.Tables(0).Rows(i).Item(j) & "")))
                    Else
                        Lvi.SubItems.Add(Trim(dsd.Tables(0).Rows(i).Item(j) & ""))
                    End If
                Next
                Access.BuyMessage.ListView1.Items.AddRange(New ListViewItem() {Lvi})
            Next
            SQLStr = ""
        Catch ex As Exception
            ' Any failure, including a failing query, shows this same message, and the list keeps
            ' whatever state it had reached.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")

        End Try


    End Sub

    Private Sub BuyFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If GetRecords throws, the catch swallows the error and the combo box keeps its
            ' previous items.
            Dim Reader As OleDb.OleDbDataReader = OperatData.GetRecords("select 姓名 from 员工档案 ")
            CmbBuyMan.Items.Clear()
            While Reader.Read()
                CmbBuyMan.Items.Add(Reader("姓名"))
            End While
            Reader.Close()
        Catch ex As Exception

        End Try
    End Sub
End Class
