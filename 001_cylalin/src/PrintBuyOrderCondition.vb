''' <summary>
''' Builds a filter from four optional search boxes, opens a PrintBuyOrder window with it, and
''' closes this form.
''' </summary>
Public Class PrintBuyOrderCondition
    '-----------------------提取数据条件------------
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    Private SQLStr As String = "1=1"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reset to the always-true base so repeated clicks don't stack old conditions; with every
        ' box blank the filter stays 1=1.
        SQLStr = "1=1"
        If Trim(CmbBuyMan.Text) <> "" Then
            ' Single quotes are doubled so typed text stays inside the literal, and % on both
            ' sides matches it anywhere in the column.
            SQLStr &= "And 导购员 like '%" & Replace(Trim(CmbBuyMan.Text), "'", "''") & "%'"
        End If
        If Trim(OrderID.Text) <> "" Then
            SQLStr &= "And 单号 like '%" & Replace(Trim(OrderID.Text), "'", "''") & "%'"
        End If
        If Trim(ProviderID.Text) <> "" Then
            SQLStr &= "And 供应商编号 like '%" & Replace(Trim(ProviderID.Text), "'", "''") & "%'"
        End If
        If Trim(ProviderName.Text) <> "" Then
            SQLStr &= "And 供应商名称 like '%" & Replace(Trim(ProviderName.Text), "'", "''") & "%'"
        End If

        Dim BuyOrder As New PrintBuyOrder
        BuyOrder.KeyString = SQLStr
        Me.Close()
        BuyOrder.Show()
    End Sub


End Class
