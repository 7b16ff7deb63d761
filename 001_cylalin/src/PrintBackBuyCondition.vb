''' <summary>
''' Lets the user pick filters for returned-purchase records and opens PrintBackBuy with them. On
''' load, the returner combo box is filled with employee names. Button2 turns each non-empty input
''' into a LIKE condition, passes the combined fragment through KeyString, and closes this form.
''' </summary>
Public Class PrintBackBuyCondition

    Dim OperatData As Wuming.Operation = New Wuming.Operation(Access.Connection.Connect)
    Dim SqlStr As String = ""


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim Dlg As PrintBackBuy = New PrintBackBuy()

        ' Starting from the always-true 1=1 lets each optional filter be appended with And, so
        ' with every box empty the filter matches all records.
        SqlStr = "1=1"
        If Trim(CmbBuyMan.Text) <> "" Then
            ' Single quotes are doubled so typed text stays inside the SQL literal, and the % on
            ' both sides makes this a substring match.
            SqlStr = SqlStr & "And 退货员 like '%" & Replace(Trim(CmbBuyMan.Text), "'", "''") & "%'"
        End If

        If Trim(OrderID.Text) <> "" Then
            SqlStr = SqlStr & "And 单号 like '%" & Replace(Trim(OrderID.Text), "'", "''") & "%'"
        End If

        If Trim(ProviderID.Text) <> "" Then
            SqlStr = SqlStr & "And 供应商编号 like '%" & Replace(Trim(ProviderID.Text), "'", "''") & "%'"
        End If

        If Trim(ProviderName.Text) <> "" Then
            SqlStr = SqlStr & "And 供应商名称 like '%" & Replace(Trim(ProviderName.Text), "'", "''") & "%'"
        End If

        Dlg.KeyString = SqlStr

        Dlg.Show()
        Me.Close()

    End Sub

    Private Sub PrintBackBuyCondition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any read error is swallowed, leaving the list empty, and Finally closes the reader only
        ' if it was opened.
        Dim dr As OleDb.OleDbDataReader = Nothing
        Try


            'CmbBuyMan
            dr = OperatData.GetRecords("select 姓名 from 员工档案 ")
            Me.CmbBuyMan.Items.Clear()
            While dr.Read
                Me.CmbBuyMan.Items.Add(dr.Item("姓名"))
            End While
        Catch ex As Exception

        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Sub
End Class
