''' <summary>
''' Builds a filter condition from this form's search fields and passes it through KeyString to a
''' new PrintSaleOrder form before this form closes.
''' </summary>
Public Class PrintSaleOrderCondition

    Dim OperatData As Wuming.Operation = New Wuming.Operation(Access.Connection.Connect)
    Dim SQLStr As String = "1=1"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Resetting to the always-true base lets each non-empty field add a "like" match, so
        ' leaving every field blank selects all orders.
        SQLStr = "1=1"

        If Trim(CmbDutyMan.Text) <> "" Then
            ' Doubling each single quote keeps the typed text inside the quoted SQL literal.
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

        Dim NewForm As PrintSaleOrder = New PrintSaleOrder
        NewForm.KeyString = SQLStr
        Me.Close()
        NewForm.Show()

    End Sub
End Class
