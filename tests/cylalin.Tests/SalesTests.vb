Imports cylalin

Public Class SalesTests
    Private Shared Function Db() As Wuming.Operation
        Return New Wuming.Operation(Access.Connection.Connect)
    End Function

    Private Shared Function Count(ByVal Sql As String) As String
        Return Db.GetUniqueValue("select count(*) from " & Sql)
    End Function

    ''' <summary>
    ''' The salesman 张三, the customer G1 李四, and the part P1 刹车片 (sale price 20) of which 10
    ''' were bought.
    ''' </summary>
    Private Shared Sub Seed()
        Db.InsertRecords("insert into 员工档案 (姓名) values ('张三')")
        Db.InsertRecords("insert into 客户信息 (客户编号,客户名称) values ('G1','李四')")
        Db.InsertRecords("insert into 配件材料 (编号,名称,进价,售价) values ('P1','刹车片',12,20)")
        Db.InsertRecords("insert into 采购配件材料 (单号,配件编号,配件名称,数量,单价,总额) values ('B-1','P1','刹车片',10,12,120)")
    End Sub

    ''' <summary>
    ''' A record of 张三 selling G1 one line of P1, in Table (销售记录 or 销售退货记录 kinds) and its
    ''' lines table.
    ''' </summary>
    Private Shared Sub Record(ByVal Table As String, ByVal Lines As String, ByVal Number As String, ByVal State As String, ByVal Quantity As Integer)
        Db.InsertRecords("insert into " & Table & " values ('" & Number & "','G1','李四','张三'," & Quantity * 20 & ",0,'" & Today.ToShortDateString & "','" & State & "','')")
        Db.InsertRecords("insert into " & Lines & " values ('" & Number & "','P1','刹车片'," & Quantity & ",0,20," & Quantity * 20 & ")")
    End Sub

    Private Shared Function Texts(ByVal Row As ListViewItem) As String
        Return String.Join(",", Row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(Cell) Cell.Text))
    End Function

    ''' <summary>
    ''' Picks the part in the parts dialog, enters the quantity and presses 选择.
    ''' </summary>
    Private Shared Function Part(ByVal Quantity As String) As Action(Of Form)
        Return Sub(Shown)
                   Ui.Pump()
                   Dim List As ListView = Shown.Controls.Find("ListView1", False)(0)
                   Ui.Pick(List, 0)
                   Shown.Controls.Find("MaterialNum", False)(0).Text = Quantity
                   CType(Shown.Controls.Find("ButSelect", False)(0), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Picks the first row of a selection dialog (customer or sale) and presses 选择.
    ''' </summary>
    Private Shared Function Choose(ByVal Index As Integer) As Action(Of Form)
        Return Sub(Shown)
                   Ui.Pump()
                   Ui.Pick(Shown.Controls.Find("ListView1", False)(0), Index)
                   CType(Shown.Controls.Find("ButSelect", False)(0), Button).PerformClick()
               End Sub
    End Function

    Private Shared Function OpenSale() As Sale
        Access.SaleMessage.Dispose()
        Access.SaleMessage = New Sale
        Access.SaleMessage.Show()
        Ui.Pump()
        Return Access.SaleMessage
    End Function

    <Fact>
    Public Sub SaleAddsASaleOfAPartToACustomerThenPrintsAndFindsIt()
        Ui.Run(Sub()
                   Seed()
                   Record("销售记录", "销售记录材料", "S-0", "已审", 1)
                   Dim Screen As Sale = OpenSale()
                   Dim Number As String = ""
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                                               Sub(Shown)
                                                                   Dim Edit As SaleEdit = Shown
                                                                   Number = Edit.OrderID.Text
                                                                   Edit.CmbGuestID.Text = "[浏览....]"
                                                                   Edit.Browse.PerformClick()
                                                                   Edit.CmbDutyMan.Text = "张三"
                                                                   Edit.Button2.PerformClick()
                                                               End Sub, Choose(0), Part("3"))
                   Ui.Pump()
                   Assert.StartsWith("S-", Number)
                   Assert.Equal({"配件销售添加／修改", "销售客户选择", "销售  配件选择", "添加销售记录成功！"}, Messages.Take(4))
                   Assert.Equal(Number & ",G1,李四,张三,60,0," & Today.ToShortDateString & ",未审,", Texts(Screen.ListView1.Items(0)))
                   Assert.Equal("P1,刹车片,3,20,60", String.Join(",", Db.GetDataTable("select 材料编号,材料名称,数量,单价,金额 from 销售记录材料 where 单号='" & Number & "'").Rows(0).ItemArray))
                   Ui.Answer(Sub() Screen.打印PToolStripMenuItem.PerformClick(), Sub(Shown) CType(Shown, PrintSaleCondition).Button2.PerformClick())
                   Assert.Equal(2, Application.OpenForms.OfType(Of PrintSale).Single().CrystalReportViewer1.Grid.Rows.Count)
                   Ui.Answer(Sub() cylalin.My.MyProject.Forms.MainFrm.销售单查找FToolStripMenuItem.PerformClick(),
                             Sub(Shown)
                                 Ui.Pump()
                                 CType(Shown, SaleFind).CmbDutyMan.Text = "张三"
                                 CType(Shown, SaleFind).GuestName.Text = "李"
                                 CType(Shown, SaleFind).Button2.PerformClick()
                                 Shown.Close()
                             End Sub)
                   Assert.Equal({"S-0", Number}, Access.SaleMessage.ListView1.Items.Cast(Of ListViewItem).Select(Function(Row) Row.Text))
               End Sub)
    End Sub

    <Fact>
    Public Sub SaleOrderAddsAnOrderAndItsAuditMovesItIntoSales()
        Ui.Run(Sub()
                   Seed()
                   Access.SaleOrderMessage.Dispose()
                   Access.SaleOrderMessage = New SaleOrder
                   Access.SaleOrderMessage.Show()
                   Ui.Pump()
                   Dim Screen As SaleOrder = Access.SaleOrderMessage
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                                               Sub(Shown)
                                                                   Dim Edit As SaleOrderEdit = Shown
                                                                   Edit.CmbGuestID.Text = "[浏览....]"
                                                                   Edit.Browse.PerformClick()
                                                                   Edit.CmbDutyMan.Text = "张三"
                                                                   Edit.Button2.PerformClick()
                                                               End Sub, Choose(0), Part("2"))
                   Ui.Pump()
                   Assert.Equal({"销售订单  添加／修改", "订单  客户选择", "销售订单  配件选择", "添加销售订单成功！"}, Messages.Take(4))
                   Dim Number As String = Screen.ListView1.Items(0).Text
                   Assert.Equal("G1,李四,张三,40,0", String.Join(",", Db.GetDataTable("select 客户编号,客户名称,业务员,总额,已收 from 销售订单").Rows(0).ItemArray))
                   Assert.Equal(Number & ",P1,2,40", String.Join(",", Db.GetDataTable("select 单号,材料编号,数量,金额 from 销售订单材料").Rows(0).ItemArray))
                   Screen.ListView1.Items.Clear()
                   Ui.Answer(Sub() Screen.查找FToolStripMenuItem.PerformClick(),
                             Sub(Shown)
                                 CType(Shown, SaleOrderFind).GuestID.Text = "G1"
                                 CType(Shown, SaleOrderFind).Button2.PerformClick()
                                 Shown.Close()
                             End Sub)
                   Ui.Pick(Screen.ListView1, 0)
                   Messages = Ui.Answer(Sub() Screen.审核CToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Ui.Pump()
                   Assert.Equal("审核信息成功！并成功转入销售库存！", Messages(1))
                   Assert.Equal(0, Screen.ListView1.Items.Count)
                   Assert.Equal(Number & ",已审,40", String.Join(",", Db.GetDataTable("select 单号,状态,总额 from 销售记录").Rows(0).ItemArray))
                   Assert.Equal(Number & ",P1,2,40", String.Join(",", Db.GetDataTable("select 单号,材料编号,数量,金额 from 销售记录材料").Rows(0).ItemArray))
                   Ui.Answer(Sub() Screen.打印PToolStripMenuItem.PerformClick(), Sub(Shown) CType(Shown, PrintSaleOrderCondition).Button2.PerformClick())
                   Assert.Equal(0, Application.OpenForms.OfType(Of PrintSaleOrder).Single().CrystalReportViewer1.Grid.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub BackSaleReturnsAnAuditedSaleWithItsCustomerAndLines()
        Ui.Run(Sub()
                   Seed()
                   Record("销售记录", "销售记录材料", "S-1", "已审", 2)
                   Record("销售记录", "销售记录材料", "S-2", "未审", 1)
                   Access.BackSaleMessage.Dispose()
                   Access.BackSaleMessage = New BackSale
                   Access.BackSaleMessage.Show()
                   Ui.Pump()
                   Dim Screen As BackSale = Access.BackSaleMessage
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                                               Sub(Shown)
                                                                   Dim Edit As BackSaleEdit = Shown
                                                                   Edit.OrderID.Text = "[浏览....]"
                                                                   Assert.Equal("S-1,G1,李四,张三,40,1", String.Join(",", Edit.OrderID.Text, Edit.CmbGuestID.Text, Edit.GuestName.Text, Edit.CmbDutyMan.Text, Edit.AllCount.Text, Edit.ListView1.Items.Count))
                                                                   Edit.Button2.PerformClick()
                                                               End Sub,
                                                               Sub(Shown)
                                                                   Choose(1)(Shown)
                                                                   Choose(0)(Shown)
                                                               End Sub)
                   Ui.Pump()
                   Assert.Equal({"销售退货添加/修改", "销售单选择", "未审记录无法退货，请重新选择或直接修改采购单！", "退货成功！"}, Messages)
                   Assert.Equal("S-1,G1,李四,张三,40,0," & Today.ToShortDateString & ",未审,", Texts(Screen.ListView1.Items(0)))
                   Assert.Equal("S-1,P1,2,40", String.Join(",", Db.GetDataTable("select 单号,材料编号,数量,金额 from 销售退货记录材料").Rows(0).ItemArray))
                   Messages = Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                        Sub(Shown)
                                            CType(Shown, BackSaleEdit).OrderID.Text = "[浏览....]"
                                            Shown.Close()
                                        End Sub,
                                        Sub(Shown)
                                            Choose(0)(Shown)
                                            Shown.Close()
                                        End Sub)
                   Assert.Equal("此单已经退货，请重新选择！", Messages(2))
                   Screen.ListView1.Items.Clear()
                   Ui.Answer(Sub() Screen.查找FToolStripMenuItem.PerformClick(),
                             Sub(Shown)
                                 CType(Shown, BackSaleFind).OrderID.Text = "S-1"
                                 CType(Shown, BackSaleFind).Button2.PerformClick()
                                 Shown.Close()
                             End Sub)
                   Assert.Equal("S-1", Screen.ListView1.Items(0).Text)
                   Ui.Answer(Sub() Screen.打印PToolStripMenuItem.PerformClick(), Sub(Shown) CType(Shown, PrintBackSaleCondition).Button2.PerformClick())
                   Assert.Equal("S-1", Application.OpenForms.OfType(Of PrintBackSale).Single().CrystalReportViewer1.Grid.Rows(0).Cells(0).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaleSortedRanksPartsBySoldAmount()
        Ui.Run(Sub()
                   Seed()
                   Record("销售记录", "销售记录材料", "S-1", "已审", 2)
                   Access.SortSale.Dispose()
                   Access.SortSale = New SaleSorted
                   Access.SortSale.Show()
                   Ui.Pump()
                   Assert.Equal("P1,刹车片,2,40", Texts(Access.SortSale.ListView1.Items(0)))
                   Db.InsertRecords("insert into 销售记录材料 values ('S-2','P2','机油',1,0,50,50)")
                   Access.SortSale.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.Equal({"P2,机油,1,50", "P1,刹车片,2,40"}, Access.SortSale.ListView1.Items.Cast(Of ListViewItem).Select(AddressOf Texts))
               End Sub)
    End Sub
End Class
