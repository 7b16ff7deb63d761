' Turns the non-empty search boxes into a WHERE-clause fragment, passes it to a new PrintSale form
' through KeyString, then closes itself. With every box blank, the filter stays 1=1.
Imports System.Data.SqlClient
Public Class PrintSaleCondition

    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)


    Dim SQLStr As String = "1=1"
  
    '查询
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reset on each click so conditions from an earlier search are not appended twice.
        SQLStr = "1=1"
        If Trim(CmbDutyMan.Text) <> "" Then
            ' Doubled quotes keep the typed text inside the SQL string literal.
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

        Dim formSaleOrder As New PrintSale
        formSaleOrder.KeyString = SQLStr
        Me.Close()
        formSaleOrder.Show()
    End Sub
   
    
End Class
