' Searches supplier records by up to four typed criteria and shows the matches in the list view on
' the ProviderMessage form. Button2 rebuilds the shared filter SQLStr from the non-empty boxes,
' then FillCarFind appends it to a fixed select and refills that list view. On load, the
' supplier-type combo box is filled from the type table.
Imports System.Data.OleDb
Imports Wuming
Public Class ProviderFind

  Dim OperatData As New Operation(Access.Connection.Connect)
  ''' <summary>
  ''' Starting from "1=1" lets each criterion be appended with And without checking whether an
  ''' earlier one exists.
  ''' </summary>
  Dim SQLStr As String = "1=1"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reset on every click so criteria from an earlier search do not pile up.
        SQLStr = "1=1"
        If Trim(CmbProviderType.Text) <> "" Then
            ' Doubling single quotes keeps a typed apostrophe inside the literal, e.g. O'Neil
            ' becomes O''Neil; the % on both sides matches the text anywhere in the field.
            SQLStr = SQLStr & "And 供应商类型 like '%" & Replace(Trim(CmbProviderType.Text), "'", "''") & "%'"
        End If
        If Trim(ConnectMan.Text) <> "" Then
            SQLStr = SQLStr & "And 联系人 like '%" & Replace(Trim(ConnectMan.Text), "'", "''") & "%'"
        End If
        If Trim(ProviderID.Text) <> "" Then
            SQLStr = SQLStr & "And 供应商编号 like '%" & Replace(Trim(ProviderID.Text), "'", "''") & "%'"
        End If
        If Trim(ProviderName.Text) <> "" Then
            SQLStr = SQLStr & "And 供应商名称 like '%" & Replace(Trim(ProviderName.Text), "'", "''") & "%'"
        End If
        FillCarFind()
    End Sub

    Public Sub FillCarFind()
        ' The column order here fixes the list layout: column 0 becomes the item text and the rest
        ' become sub-items in this order.
        Dim sql As String = "select 供应商编号,供应商名称,供应商类型,联系人 ,电话,传真,邮编,备注 from 供应商信息 Where " & SQLStr
        Try
            Dim OleDbDataAdapter1 As New OleDbDataAdapter(sql, Access.Connection.Connect)
            Dim DataSet As New DataSet
            OleDbDataAdapter1.Fill(DataSet)
            Access.ProviderMessage.ListView1.Items.Clear()
            For i As Integer = 0 To DataSet.Tables(0).Rows.Count - 1
                Dim result As String = Trim(CStr(DataSet.Tables(0).Rows(i).Item(0)))
                Dim LI As New ListViewItem(result, i)

                ' Column 0 is already the item text, so sub-items start at 1; & "" turns a DBNull
                ' into an empty string.
                For k As Integer = 1 To DataSet.Tables(0).Columns.Count - 1
                    ' Number columns go through CDbl; text is shown as stored, so "007" stays "007".
                    If DataSet.Tables(0).Columns(k).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(DataSet.Tables(0).Rows(i).Item(k) & "")) Then
                        LI.SubItems.Add(CStr(CDbl(DataSet.Tables(0).Rows(i).Item(k) & "")))
                    Else
                        LI.SubItems.Add(Trim(DataSet.Tables(0).Rows(i).Item(k) & ""))
                    End If
                Next
                Access.ProviderMessage.ListView1.Items.AddRange(New ListViewItem() {LI})
            Next
            ' The filter is emptied after a successful fill, so a later FillCarFind call relies on
            ' the filter being rebuilt first.
            SQLStr = ""
        Catch ex As Exception
            ' Every failure, whether connecting, querying or filling the list, ends up at this one
            ' message.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    Private Sub ProviderFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim reader As OleDbDataReader
            ' Any failure here is swallowed, so the form still opens, possibly with an empty type
            ' list.
            reader = OperatData.GetRecords("select 名称 from 供应商类型 ")
            CmbProviderType.Items.Clear()
            While reader.Read()
                CmbProviderType.Items.Add(reader("名称"))
            End While
            reader.Close()

        Catch ex As Exception
        End Try
    End Sub
End Class
