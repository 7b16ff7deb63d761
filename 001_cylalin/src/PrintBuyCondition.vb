''' <summary>
''' Turns the filled-in search boxes into a SQL WHERE fragment and hands it to a new PrintBuy form,
''' which takes over once this form closes.
''' </summary>
Public Class PrintBuyCondition
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    Dim SQLStr As String = "1=1"


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reset on each click so conditions from an earlier click are not appended twice; with all
        ' boxes blank the filter stays 1=1.
        SQLStr = "1=1"

        ' Blank boxes add nothing; quotes are doubled, so O'Neil becomes '%O''Neil%'.
        If Trim(CmbBuyMan.Text) <> "" Then SQLStr = SQLStr & "And 导购员 like '%" & Replace(Trim(CmbBuyMan.Text), "'", "''") & "%'"
        If Trim(OrderID.Text) <> "" Then SQLStr = SQLStr & "And 单号 like '%" & Replace(Trim(OrderID.Text), "'", "''") & "%'"
        If Trim(ProviderID.Text) <> "" Then SQLStr = SQLStr & "And 供应商编号 like '%" & Replace(Trim(ProviderID.Text), "'", "''") & "%'"
        If Trim(ProviderName.Text) <> "" Then SQLStr = SQLStr & "And 供应商名称 like '%" & Replace(Trim(ProviderName.Text), "'", "''") & "%'"


        Dim Form As New PrintBuy
        Form.KeyString = SQLStr
        Me.Close()
        Form.Show()
    End Sub
End Class
