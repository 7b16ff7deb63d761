' Searches the 配件材料 table by partial 编号 and 名称 text and lists the matches in Access.MaterialInfo's
' ListView. Button2 builds the filter in SQLStr, and FillMaterial appends it after "Where".
Imports Wuming
Public Class BuySortedFind
    Dim OperatData As New Operation(Access.Connection.Connect)
    Dim SQLStr As String = "1=1"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Restart from the always-true "1=1", because FillMaterial empties SQLStr after each
        ' successful load.
        SQLStr = "1=1"
        If Trim(MaterialID.Text) <> "" Then
            ' Doubling single quotes keeps the typed text inside the quoted like pattern, so ab'c
            ' becomes ab''c.
            SQLStr = SQLStr & "And 编号 like '%" & Replace(Trim(MaterialID.Text), "'", "''") & "%'"
        End If

        If Trim(MaterialName.Text) <> "" Then
            SQLStr = SQLStr & "And 名称 like '%" & Replace(Trim(MaterialName.Text), "'", "''") & "%'"
        End If


        FillMaterial()
    End Sub

    Public Sub FillMaterial()

        Dim tStr As String = "select 编号,名称,品牌,型号 ,进价,售价,备注 from 配件材料 Where " & SQLStr

        Try
            Dim ad As New OleDb.OleDbDataAdapter(tStr, Access.Connection.Connect)
            Dim ds As New DataSet
            ad.Fill(ds)
            ' The list is cleared only after Fill succeeds, so a failed query leaves the previous
            ' rows on screen.
            Access.MaterialInfo.ListView1.Items.Clear()

            Dim tt As String
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                tt = Trim(ds.Tables(0).Rows(i)(0))
                Dim liList As New ListViewItem(tt, i)

                For j As Integer = 1 To ds.Tables(0).Columns.Count - 1
                    ' Non-string columns holding numeric text pass through CDbl. Other values are
                    ' trimmed text, and nulls become "" through the & "" concatenation.
                    If ds.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(ds.Tables(0).Rows(i)(j) & "")) Then
                        liList.SubItems.Add(CDbl(ds.Tables(0).Rows(i)(j) & ""))
                    Else
                        liList.SubItems.Add(Trim(ds.Tables(0).Rows(i)(j) & ""))
                    End If

                Next
                Access.MaterialInfo.ListView1.Items.AddRange(New ListViewItem() {liList})
            Next
            SQLStr = ""
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub
End Class
