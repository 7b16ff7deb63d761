' Builds a LIKE filter from the four non-blank search boxes, gives it to a new PrintBackSale form
' as KeyString, then closes this form.
Imports Wuming
Public Class PrintBackSaleCondition
    Dim OperatData As New Operation(Access.Connection.Connect)
    Dim SQLStr As String = "1=1"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Resetting to "1=1" keeps conditions from an earlier click from piling up.
        SQLStr = "1=1"
        ' Doubling single quotes keeps typed text inside the SQL string literal.
        If Trim(CmbDutyMan.Text) <> "" Then SQLStr &= "And 退货员 like '%" & Replace(Trim(CmbDutyMan.Text), "'", "''") & "%'"
        If Trim(OrderID.Text) <> "" Then SQLStr &= "And 单号 like '%" & Replace(Trim(OrderID.Text), "'", "''") & "%'"
        If Trim(GuestID.Text) <> "" Then SQLStr &= "And 客户编号 like '%" & Replace(Trim(GuestID.Text), "'", "''") & "%'"
        If Trim(GuestName.Text) <> "" Then SQLStr &= "And 客户名称 like '%" & Replace(Trim(GuestName.Text), "'", "''") & "%'"
        Dim aPrintBackSale As New PrintBackSale
        aPrintBackSale.KeyString = SQLStr
        aPrintBackSale.Show()
        Me.Close()

    End Sub
End Class
