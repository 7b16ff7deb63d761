Imports cylalin
Imports System.Data.OleDb

Namespace Global
    ''' <summary>
    ''' The database connection, the number part of new codes, and one open copy of each screen
    ''' that the other screens reach.
    ''' </summary>
    Public Module Access
        Public Class Connection
            Private Shared Database As OleDbConnection

            ''' <summary>
            ''' The one connection to Database.mdb beside the program, opened when first asked for
            ''' and again after Close.
            ''' </summary>
            Public Shared Function Connect() As OleDbConnection
                If Database Is Nothing Then
                    Database = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath + "\Database.mdb")
                End If
                If Database.State <> ConnectionState.Open Then Database.Open()
                Return Database
            End Function

            Public Shared Sub Close()
                If Database IsNot Nothing Then Database.Close()
            End Sub
        End Class

        ''' <summary>
        ''' The number part of a new code, from the current time to the millisecond.
        ''' </summary>
        Public Function GetTempID() As String
            Return Format(Now, "yyyyMMddHHmmssfff")
        End Function

        Public MaterialInfo As Material = New Material
        Public ProviderMessage As Provider = New Provider
        Public ProviderTypeMessage As ProviderType = New ProviderType
        Public BuyMessage As Buy = New Buy
        Public GuestMessage As guest = New guest
        Public MemberMessage As MemberCard = New MemberCard
        Public CarTypeMessage As CarType = New CarType
        Public SaleMessage As Sale = New Sale
        Public BackSaleMessage As BackSale = New BackSale
        Public BackBuyMessage As BackBuy = New BackBuy
        Public BuyOrderMessage As BuyOrder = New BuyOrder
        Public SaleOrderMessage As SaleOrder = New SaleOrder
        Public SortBuy As BuySorted = New BuySorted
        Public SortSale As SaleSorted = New SaleSorted
        Public InWaCount As InWaMaterial = New InWaMaterial
        Public MaterialPrint As PrintMaterial = New PrintMaterial
        Public BuyTargetForm As BuyEdit = New BuyEdit
        Public SaleTargetForm As SaleEdit = New SaleEdit
        Public SaleOrderTargetForm As SaleOrderEdit = New SaleOrderEdit
        Public BuyOrderTargetForm As DTGetOrder = New DTGetOrder
        Public BackBuyTargetForm As BackBuyEdit = New BackBuyEdit
        Public BackSaleTargetForm As BackSaleEdit = New BackSaleEdit
    End Module
End Namespace
