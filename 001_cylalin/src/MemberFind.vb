' Searches member cards by card type, card number, customer number and name, and shows the matches
' in the list view on Access.MemberMessage. Button2_Click builds a where-condition in the shared
' SQLStr field. FillCarFind then reads 会员信息 with that condition and rebuilds the list. On load,
' the card-type box is filled from 会员类型.
Imports Wuming
Imports System.Data.OleDb
Public Class MemberFind
    Dim OperatData As New Operation(Access.Connection.Connect)
    Dim SQLStr As String = "1=1"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Resetting to "1=1" means each click filters only by the current inputs, and the
        ' always-true base lets every condition be appended with "And".
        SQLStr = "1=1"
        If Trim(CmbMemberType.Text) <> "" Then
            ' Quotes are doubled so the typed text stays inside the SQL literal, and the % on both
            ' sides makes it a substring match.
            SQLStr = SQLStr & "And 卡类型 like '%" & Replace(Trim(CmbMemberType.Text), "'", "''") & "%'"
        End If
        If Trim(MemberID.Text) <> "" Then
            SQLStr = SQLStr & "And 卡号 like '%" & Replace(Trim(MemberID.Text), "'", "''") & "%'"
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

        Dim soureTb As String = "select 卡号,卡类型,客户名称,发卡日期,卡余额 ,折扣,状态,备注 from 会员信息 Where " & SQLStr
        Try
            Dim myAdapter As New OleDbDataAdapter(soureTb, Access.Connection.Connect)  '创建数据适配器
            Dim myDataSet As New DataSet()
            Dim RecordContent As String
            Dim i, j As Integer
            Dim myListViewItem As ListViewItem
            myAdapter.Fill(myDataSet)
            Access.MemberMessage.ListView1.Items.Clear()
            For i = 0 To myDataSet.Tables(0).Rows.Count - 1  '取出所有记录
                RecordContent = Trim(myDataSet.Tables(0).Rows(i).Item(0))   '将记录保存在List中
                myListViewItem = New ListViewItem(RecordContent, i)
                For j = 1 To myDataSet.Tables(0).Columns.Count - 1
                    ' Appending "" turns DBNull into an empty string. A numeric non-string value
                    ' goes through Val, so a balance of 12.50 shows as 12.5.
                    If myDataSet.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(myDataSet.Tables(0).Rows(i).Item(j) & "")) Then
                        myListViewItem.SubItems.Add(Val(myDataSet.Tables(0).Rows(i).Item(j) & ""))
                    Else
                        myListViewItem.SubItems.Add(Trim(myDataSet.Tables(0).Rows(i).Item(j) & ""))
                    End If
                Next j
                Access.MemberMessage.ListView1.Items.AddRange(New ListViewItem() {myListViewItem})
            Next i
            ' The filter is emptied after a successful fill, so the next search relies on
            ' Button2_Click rebuilding it from "1=1".
            SQLStr = ""
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub MemberFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any error while loading the card types is ignored, which leaves the box empty.
            Dim Reader As OleDbDataReader = OperatData.GetRecords("select 名称 from 会员类型 ")
            CmbMemberType.Items.Clear()
            While Reader.Read()
                CmbMemberType.Items.Add(Reader("名称"))
            End While
            Reader.Close()
        Catch ex As Exception

        End Try
    End Sub
End Class
