' Searches the customer table by the filters typed on this form and shows the matches in the list
' view of the Access.GuestMessage form. On load, the customer-type drop-down is filled from the
' type table. The find button rebuilds a WHERE clause in SQLStr, made of LIKE tests with '?'
' placeholders, and puts their values in SQLParams. FillCarFind then runs that clause, so it
' depends on both fields being rebuilt first.
Imports System.Data.OleDb
Imports Wuming

Public Class GuestFind
    '客户查询
    Dim OperatData As New Operation(Access.Connection.Connect)
    ' 创建一个数据库操作类的实例，用于创建SQL命令等操作
    Dim SQLStr As String = "1=1"
    ' 形成SQL查询语句
    Dim SQLParams As New List(Of String)
    ' 查询语句的参数值
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' “查找”按钮，查找符合条件的数据
        SQLStr = "1=1"          ' 初始化语句
        SQLParams.Clear()
        ' Each non-empty filter adds one placeholder and its value together, keeping SQLParams in
        ' placeholder order. For example, typing only VIP as the type gives 1=1 And 客户类型 like ?
        ' with the value %VIP%, a substring match.
        If Trim(CmbCarType.Text) <> "" Then SQLStr = SQLStr & " And 客户类型 like ?" : SQLParams.Add("%" & Trim(CmbCarType.Text) & "%")
        If Trim(CardID.Text) <> "" Then SQLStr = SQLStr & " And 卡号 like ?" : SQLParams.Add("%" & Trim(CardID.Text) & "%")
        If Trim(GuestID.Text) <> "" Then SQLStr = SQLStr & " And 客户编号 like ?" : SQLParams.Add("%" & Trim(GuestID.Text) & "%")
        If Trim(GuestName.Text) <> "" Then SQLStr = SQLStr & " And 客户名称 like ?" : SQLParams.Add("%" & Trim(GuestName.Text) & "%")
        '--------------------------------------------------- 条件语句获取
        FillCarFind()
    End Sub
    Public Sub FillCarFind()
        Dim Sqlstr1 As String = "select 客户编号,客户名称,客户类型,联系人 ,电话,手机,传真,备注 from 客户信息 Where " & SQLStr
        '------------------------------------------------------------------------------ 按条件形成查询语句
        Try
            Dim MyData As New OleDbDataAdapter(Sqlstr1, Access.Connection.Connect)
            For Each ParamValue As String In SQLParams
                ' OleDb binds parameters by position, not by name, so values must be added in
                ' placeholder order.
                MyData.SelectCommand.Parameters.AddWithValue("?", ParamValue)
            Next
            Dim myDataSet As New DataSet
            MyData.Fill(myDataSet)
            ' The list is cleared only after Fill succeeds, so a failed query leaves the earlier
            ' results showing.
            Access.GuestMessage.ListView1.Items.Clear()
            '客户信息查询表，填条目、子项
            Dim I As Integer
            Dim j As Integer
            Dim Lvi As ListViewItem
            Dim strTemp As String

            For I = 0 To myDataSet.Tables(0).Rows.Count - 1
                ' Column 0, the customer number, becomes the item text, and the remaining columns
                ' become subitems in select order.
                strTemp = Trim(myDataSet.Tables(0).Rows(I).Item(0))
                Lvi = New ListViewItem(strTemp, I)
                For j = 1 To myDataSet.Tables(0).Columns.Count - 1
                    ' 选择返回的信息列
                    If IsNumeric(Trim(myDataSet.Tables(0).Rows(I).Item(j) & "")) Then
                        Lvi.SubItems.Add(myDataSet.Tables(0).Rows(I).Item(j) & "")
                    Else
                        Lvi.SubItems.Add(Trim(myDataSet.Tables(0).Rows(I).Item(j) & ""))
                    End If
                Next
                Access.GuestMessage.ListView1.Items.AddRange(New ListViewItem() {Lvi})
            Next
            SQLStr = ""
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub GuestFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '窗体登入时，填写客户类型的内容
        Try
            ' Any error while loading types is swallowed, which can leave the drop-down empty or
            ' partly filled.
            Dim cmd As OleDbDataReader           ' 填客户类型的内容
            cmd = OperatData.GetRecords("select 名称 from 客户类型 ")
            CmbCarType.Items.Clear()
            While cmd.Read
                CmbCarType.Items.Add(cmd("名称"))
            End While
            cmd.Close()
        Catch ex As Exception
        End Try
    End Sub

End Class
