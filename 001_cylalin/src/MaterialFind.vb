Imports System.Data.OleDb
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class MaterialFind
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)

    ''' <summary>
    ''' "1=1" is always true, so each filter can start with " And", and an empty search returns
    ''' every row.
    ''' </summary>
    Dim SQLStr As String = "1=1"
    Dim SQLParams As New List(Of String)

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SQLStr = "1=1"
        SQLParams.Clear()
        If Trim(MaterialID.Text) <> "" Then
            ' For example, MaterialID "A1" appends " And 编号 like ?" and the value "%A1%", which
            ' matches any code containing A1.
            SQLStr = SQLStr + " And 编号 like ?"
            SQLParams.Add("%" + Trim(MaterialID.Text) + "%")
        End If
        If Trim(MaterialName.Text) <> "" Then
            SQLStr = SQLStr + " And 名称 like ?"
            SQLParams.Add("%" + Trim(MaterialName.Text) + "%")
        End If

        If Trim(TradeMark.Text) <> "" Then
            SQLStr = SQLStr + " And 品牌 like ?"
            SQLParams.Add("%" + Trim(TradeMark.Text) + "%")
        End If
        If Trim(Model.Text) <> "" Then
            SQLStr = SQLStr + " And 型号 like ?"
            SQLParams.Add("%" + Trim(Model.Text) + "%")
        End If

        Call FillMaterial()
    End Sub

    Sub FillMaterial()
        Dim DataAdapter1 As OleDbDataAdapter
        Dim Strsql As String
        Strsql = "select 编号,名称,品牌,型号 ,进价,售价,备注 from 配件材料 Where " & SQLStr
        Dim i, j As Integer
        Dim MaterialCode As String
        Try
            DataAdapter1 = New OleDbDataAdapter(Strsql, Access.Connection.Connect)
            For Each Param As String In SQLParams
                ' OleDb binds "?" markers by position, not by name, so the values must be added in
                ' the same order as their clauses.
                DataAdapter1.SelectCommand.Parameters.AddWithValue("?", Param)
            Next
            Dim MyDataSet As New DataSet
            DataAdapter1.Fill(MyDataSet)
            Dim Item As ListViewItem
            Access.MaterialInfo.ListView1.Items.Clear()
            For i = 0 To MyDataSet.Tables(0).Rows.Count - 1
                MaterialCode = Trim(CStr(MyDataSet.Tables(0).Rows(i).Item(0)))
                ' Column 0 (编号) becomes the item text, and the later columns become its subitems.
                Item = New ListViewItem(MaterialCode, i)
                For j = 1 To MyDataSet.Tables(0).Columns.Count - 1
                    ' & "" turns DBNull into an empty string; numbers in non-text columns pass
                    ' through CDbl, so "12.50" shows as "12.5".
                    If MyDataSet.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(MyDataSet.Tables(0).Rows(i).Item(j) & "")) Then
                        Item.SubItems.Add(CStr(CDbl(MyDataSet.Tables(0).Rows(i).Item(j) & "")))
                    Else
                        Item.SubItems.Add(Trim(MyDataSet.Tables(0).Rows(i).Item(j) & ""))
                    End If

                Next


                Access.MaterialInfo.ListView1.Items.AddRange(New ListViewItem() {Item})
            Next
            ' Both fields are reset after a successful load, so each call depends on Button2_Click
            ' rebuilding them first.
            SQLStr = ""
            SQLParams.Clear()
        Catch ex As Exception
            ' Any failure, even one after the list was cleared, ends with this one message.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

End Class
