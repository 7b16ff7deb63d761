' Drives the sales, sales-order and sales-return screens through their menus and dialogs, and
' checks both what their lists show and the rows left in the tables. Each test seeds a salesman, a
' customer and a purchased part through Seed and adds records through Record. It then swaps a
' fresh screen into the matching Access field, so no list or selection carries over from an
' earlier test. Db builds a new Wuming.Operation on the shared connection on each call, and
' results are read back through it as strings, so numbers are compared as text such as "1" or
' "61.5".
Imports cylalin

Public Class SalesTests
    Private Shared Function Db() As Wuming.Operation
        Return New Wuming.Operation(Access.Connection.Connect)
    End Function

    ''' <summary>
    ''' Sql is a table name, optionally followed by a where clause, e.g. "销售退货记录材料 where 单号='S-4'";
    ''' the result is the count as text, or "" when the query fails, since GetUniqueValue swallows
    ''' errors.
    ''' </summary>
    Private Shared Function Count(ByVal Sql As String) As String
        Return Db.GetUniqueValue("select count(*) from " & Sql)
    End Function

    ''' <summary>
    ''' The salesman 张三, the customer G1 李四, and the part P1 刹车片 (sale price 20) of which 10
    ''' were bought.
    ''' </summary>
    Private Shared Sub Seed()
        ' Each insert's Boolean result is ignored, so a failed seed shows only through later
        ' assertions; the bought quantity is the stock every sale below draws on.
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
        ' The header takes nine values by position: number, G1, 李四, 张三, total, received 0, today's
        ' short date, State and an empty explanation. The total is Quantity × 20, so 2 gives 40,
        ' and the date string is the same text the list rows are compared with.
        Db.InsertRecords("insert into " & Table & " values ('" & Number & "','G1','李四','张三'," & Quantity * 20 & ",0,'" & Today.ToShortDateString & "','" & State & "','')")
        ' Seven values by position: number, part P1, its name, Quantity, 0, price 20 and amount
        ' Quantity × 20.
        Db.InsertRecords("insert into " & Lines & " values ('" & Number & "','P1','刹车片'," & Quantity & ",0,20," & Quantity * 20 & ")")
    End Sub

    ''' <summary>
    ''' The first cell is the item's own text, so a row reads in full, e.g. "P1,刹车片,2,40".
    ''' </summary>
    Private Shared Function Texts(ByVal Row As ListViewItem) As String
        Return String.Join(",", Row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(Cell) Cell.Text))
    End Function

    ''' <summary>
    ''' The Access field holds one Sale screen; disposing it and putting a new one in its place
    ''' gives a screen with no earlier selection or filter.
    ''' </summary>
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
                   ' Raising the price to 20.5 before selling makes the expected total
                   ' non-integral: 3 × 20.5 = 61.5. S-0, an earlier audited sale, is what the
                   ' final find returns ahead of the new one.
                   Db.UpdateRecords("update 配件材料 set 售价=20.5")
                   Record("销售记录", "销售记录材料", "S-0", "已审", 1)
                   Dim Screen As Sale = OpenSale()
                   Dim Number As String = ""
                   ' Messages gathers, in order, the captions and message texts met while the menu
                   ' item runs; the "3" given with the parts choice is the quantity later read
                   ' back from 销售记录材料.
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                                               Sub(Shown)
                                                                   Dim Edit As SaleEdit = Shown
                                                                   Number = Edit.OrderID.Text
                                                                   ' The "[浏览....]" entry brings up the customer
                                                                   ' choice, the second message, before Browse brings
                                                                   ' up the parts choice.
                                                                   Edit.CmbGuestID.Text = "[浏览....]"
                                                                   Edit.Browse.PerformClick()
                                                                   Edit.CmbDutyMan.Text = "张三"
                                                                   Edit.Button2.PerformClick()
                                                               End Sub, Ui.Choose(0), Ui.Choose(0, "3"))
                   Ui.Pump()
                   ' A new sale's number is filled in by the dialog itself and begins with "S-".
                   Assert.StartsWith("S-", Number)
                   Assert.Equal({"配件销售添加／修改", "销售客户选择", "销售  配件选择", "添加销售记录成功！"}, Messages)
                   ' The new row shows the 61.5 total, 0 received, today's date, state 未审 and an
                   ' empty explanation, so a sale added here starts unaudited.
                   Assert.Equal(Number & ",G1,李四,张三,61.5,0," & Today.ToShortDateString & ",未审,", Texts(Screen.ListView1.Items(0)))
                   Assert.Equal("P1,刹车片,3,20.5,61.5", String.Join(",", Db.GetDataTable("select 材料编号,材料名称,数量,单价,金额 from 销售记录材料 where 单号='" & Number & "'").Rows(0).ItemArray))
                   ' Selecting the row copies its salesman into the screen's CmbDutyMan; the edit
                   ' that follows changes only the explanation, and the salesman survives it.
                   Ui.Pick(Screen.ListView1, 0)
                   Assert.Equal("张三", Screen.CmbDutyMan.Text)
                   Ui.Answer(Sub() Screen.修改EToolStripMenuItem.PerformClick(),
                             Sub(Shown)
                                 CType(Shown, SaleEdit).Explain.Text = "改"
                                 CType(Shown, SaleEdit).Button2.PerformClick()
                             End Sub)
                   Assert.Equal("改,张三", String.Join(",", Db.GetDataTable("select 说明,业务员 from 销售记录 where 单号='" & Number & "'").Rows(0).ItemArray))
                   Ui.Answer(Sub() Screen.打印PToolStripMenuItem.PerformClick(), Sub(Shown) CType(Shown, PrintSaleCondition).Button2.PerformClick())
                   Assert.Equal(2, Ui.Printed(Of PrintSale)())
                   ' The find is reached from the main frame's menu and writes into
                   ' Access.SaleMessage's list. "李" matches 李四 through a like "%李%" condition, so
                   ' both sales come back, S-0 first.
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
                   ' As with OpenSale, a fresh SaleOrder replaces the shared one, so its list
                   ' holds only the order added below.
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
                                                               End Sub, Ui.Choose(0), Ui.Choose(0, "2"))
                   Ui.Pump()
                   ' The four messages in order are the edit dialog's caption, the customer
                   ' choice, the parts choice and the success text; the saved total is 2 × 20 =
                   ' 40.
                   Assert.Equal({"销售订单  添加／修改", "订单  客户选择", "销售订单  配件选择", "添加销售订单成功！"}, Messages)
                   ' The new order's number is read from the list, where it is the first and only
                   ' row.
                   Dim Number As String = Screen.ListView1.Items(0).Text
                   Assert.Equal("G1,李四,张三,40,0", String.Join(",", Db.GetDataTable("select 客户编号,客户名称,业务员,总额,已收 from 销售订单").Rows(0).ItemArray))
                   Assert.Equal(Number & ",P1,2,40", String.Join(",", Db.GetDataTable("select 单号,材料编号,数量,金额 from 销售订单材料").Rows(0).ItemArray))
                   ' Emptying the list first means the rows seen afterwards come from the find on
                   ' G1 alone.
                   Screen.ListView1.Items.Clear()
                   Ui.Answer(Sub() Screen.查找FToolStripMenuItem.PerformClick(),
                             Sub(Shown)
                                 CType(Shown, SaleOrderFind).GuestID.Text = "G1"
                                 CType(Shown, SaleOrderFind).Button2.PerformClick()
                                 Shown.Close()
                             End Sub)
                   ' an edit reopens with the delivery date it saved
                   Dim Delivery As Date
                   ' The two replies run in turn: the first sets a delivery date and saves, and
                   ' the second reopens the same order and reads the date back, so the check
                   ' covers the stored date and not just the one on screen.
                   For Each Reply As Action(Of SaleOrderEdit) In {Sub(Edit)
                                                                      Edit.DTHappen.Value = #2/3/2025#
                                                                      Edit.Button2.PerformClick()
                                                                  End Sub,
                                                                  Sub(Edit)
                                                                      Delivery = Edit.DTHappen.Value.Date
                                                                      Edit.Close()
                                                                  End Sub}
                       Ui.Pump()
                       Ui.Pick(Screen.ListView1, 0)
                       Ui.Answer(Sub() Screen.修改EToolStripMenuItem.PerformClick(), Sub(Shown) Reply(Shown))
                   Next
                   Assert.Equal(#2/3/2025#, Delivery)
                   Ui.Pick(Screen.ListView1, 0)
                   ' The audit's question is answered yes, and Messages(1) is the success text.
                   ' The audited order then leaves the order list and appears in 销售记录 as 已审, with
                   ' its total, salesman and lines.
                   Messages = Ui.Answer(Sub() Screen.审核CToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Ui.Pump()
                   Assert.Equal("审核信息成功！并成功转入销售库存！", Messages(1))
                   Assert.Equal(0, Screen.ListView1.Items.Count)
                   Assert.Equal(Number & ",已审,40,张三", String.Join(",", Db.GetDataTable("select 单号,状态,总额,业务员 from 销售记录").Rows(0).ItemArray))
                   Assert.Equal(Number & ",P1,2,40", String.Join(",", Db.GetDataTable("select 单号,材料编号,数量,金额 from 销售记录材料").Rows(0).ItemArray))
                   Ui.Answer(Sub() Screen.打印PToolStripMenuItem.PerformClick(), Sub(Shown) CType(Shown, PrintSaleOrderCondition).Button2.PerformClick())
                   Assert.Equal(0, Ui.Printed(Of PrintSaleOrder)())
               End Sub)
    End Sub

    <Fact>
    Public Sub BackSaleReturnsAnAuditedSaleWithItsCustomerAndLines()
        Ui.Run(Sub()
                   Seed()
                   ' S-1 is audited with 2 parts (total 40); S-2 is unaudited with 1 and gives the
                   ' return dialog a sale to refuse.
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
                                                                   ' Once a sale is chosen, the dialog holds its
                                                                   ' number, customer, salesman, total 40 and its
                                                                   ' single line.
                                                                   Assert.Equal("S-1,G1,李四,张三,40,1", String.Join(",", Edit.OrderID.Text, Edit.CmbGuestID.Text, Edit.GuestName.Text, Edit.CmbDutyMan.Text, Edit.AllCount.Text, Edit.ListView1.Items.Count))
                                                                   Edit.Button2.PerformClick()
                                                               End Sub,
                                                               Sub(Shown)
                                                                   ' The first choice is refused as unaudited, the
                                                                   ' third message, and the second choice, S-1, is
                                                                   ' accepted.
                                                                   Ui.Choose(1)(Shown)
                                                                   Ui.Choose(0)(Shown)
                                                               End Sub)
                   Ui.Pump()
                   Assert.Equal({"销售退货添加/修改", "销售单选择", "未审记录无法退货，请重新选择或直接修改采购单！", "退货成功！"}, Messages)
                   ' The return row copies the sale's number, customer, salesman and total 40,
                   ' with 0 received, today's date, 未审 and no explanation; its one line goes to
                   ' 销售退货记录材料.
                   Assert.Equal("S-1,G1,李四,张三,40,0," & Today.ToShortDateString & ",未审,", Texts(Screen.ListView1.Items(0)))
                   Assert.Equal("S-1,P1,2,40", String.Join(",", Db.GetDataTable("select 单号,材料编号,数量,金额 from 销售退货记录材料").Rows(0).ItemArray))
                   Ui.Pick(Screen.ListView1, 0)
                   Ui.Answer(Sub() Screen.修改EToolStripMenuItem.PerformClick(),
                             Sub(Shown)
                                 CType(Shown, BackSaleEdit).Explain.Text = "改"
                                 CType(Shown, BackSaleEdit).Button2.PerformClick()
                             End Sub)
                   Assert.Equal("改,张三", String.Join(",", Db.GetDataTable("select 说明,退货员 from 销售退货记录").Rows(0).ItemArray))
                   ' A second return of S-1, already returned above, is refused when it is chosen,
                   ' and Messages(2) holds the refusal.
                   Messages = Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                        Sub(Shown)
                                            CType(Shown, BackSaleEdit).OrderID.Text = "[浏览....]"
                                            Shown.Close()
                                        End Sub,
                                        Sub(Shown)
                                            Ui.Choose(0)(Shown)
                                            Shown.Close()
                                        End Sub)
                   Assert.Equal("此单已经退货，请重新选择！", Messages(2))
                   ' A sale with a discount, then one without: the label follows the second. Saving it after
                   ' another user has returned it writes none of its lines.
                   Record("销售记录", "销售记录材料", "S-3", "已审", 1)
                   Record("销售记录", "销售记录材料", "S-4", "已审", 1)
                   ' Only S-3 gets discount 8, which the dialog shows as "8折"; S-4 keeps 0, shown
                   ' as an empty label.
                   Db.UpdateRecords("update 销售记录材料 set 折扣=8 where 单号='S-3'")
                   Dim Discounts As New List(Of String)
                   Messages = Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                        Sub(Shown)
                                            Dim Edit As BackSaleEdit = Shown
                                            Edit.OrderID.Text = "[浏览....]"
                                            Discounts.Add(Edit.LabDiscount.Text)
                                            Edit.OrderID.Text = "[浏览....]"
                                            Discounts.Add(Edit.LabDiscount.Text)
                                            ' The header is written after S-4 was chosen but
                                            ' before Button2, so the refusal in Messages(3) comes
                                            ' from the check made at save time.
                                            Db.InsertRecords("insert into 销售退货记录 (单号) values ('S-4')")
                                            Edit.Button2.PerformClick()
                                            Edit.Close()
                                        End Sub, Ui.Choose(2), Ui.Choose(3))
                   Assert.Equal({"8折", ""}, Discounts)
                   Assert.Equal("此单已经退货，请重新选择！", Messages(3))
                   Assert.Equal("0", Count("销售退货记录材料 where 单号='S-4'"))
                   Screen.ListView1.Items.Clear()
                   Ui.Answer(Sub() Screen.查找FToolStripMenuItem.PerformClick(),
                             Sub(Shown)
                                 ' Finding by number S-1 after clearing the list brings back only
                                 ' the return kept earlier.
                                 CType(Shown, BackSaleFind).OrderID.Text = "S-1"
                                 CType(Shown, BackSaleFind).Button2.PerformClick()
                                 Shown.Close()
                             End Sub)
                   Assert.Equal("S-1", Screen.ListView1.Items(0).Text)
                   Ui.Answer(Sub() Screen.打印PToolStripMenuItem.PerformClick(), Sub(Shown) CType(Shown, PrintBackSaleCondition).Button2.PerformClick())
                   ' The report viewer's grid shows the rows given to the report's data source, so
                   ' its first cell is the returned sale's number.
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
                   ' S-1's single line: P1 with quantity 2 and amount 40.
                   Assert.Equal("P1,刹车片,2,40", Texts(Access.SortSale.ListView1.Items(0)))
                   ' P2's line has amount 50 against P1's 40, though its quantity is 1 against 2,
                   ' so after the refresh P2 ranks first: the order follows amount, not quantity.
                   Db.InsertRecords("insert into 销售记录材料 values ('S-2','P2','机油',1,0,50,50)")
                   Access.SortSale.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.Equal({"P2,机油,1,50", "P1,刹车片,2,40"}, Access.SortSale.ListView1.Items.Cast(Of ListViewItem).Select(AddressOf Texts))
               End Sub)
    End Sub

    ''' <summary>
    ''' Stock on hand is purchases less purchase returns less (sales less sales returns): here
    ''' 10 - 2 - (7 - 1) = 2, in the sale's and the order's parts dialogs alike.
    ''' </summary>
    <Fact>
    Public Sub StockCheckCountsReturnsBothWays()
        Ui.Run(Sub()
                   Seed()
                   Db.InsertRecords("insert into 采购退货配件材料 (单号,配件编号,配件名称,数量,单价,总额) values ('BB-1','P1','刹车片',2,12,24)")
                   Record("销售记录", "销售记录材料", "S-1", "已审", 7)
                   Record("销售退货记录", "销售退货记录材料", "S-1", "已审", 1)
                   Dim Screen As Sale = OpenSale()
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                                               Sub(Shown)
                                                                   CType(Shown, SaleEdit).Browse.PerformClick()
                                                                   ' The parts dialog's row carries the computed stock
                                                                   ' of 2 for P1.
                                                                   Assert.Equal("P1,刹车片,2,20,40", Texts(CType(Shown, SaleEdit).ListView1.Items.Cast(Of ListViewItem).Single()))
                                                                   Shown.Close()
                                                               End Sub,
                                                               Sub(Shown)
                                                                   ' Asking for 3 exceeds the stock of 2 and is refused
                                                                   ' with Messages(2); asking for 2 is then accepted.
                                                                   Ui.Choose(0, "3")(Shown)
                                                                   Ui.Choose(0, "2")(Shown)
                                                               End Sub)
                   Assert.Equal("编号P1的配件库存量不足！", Messages(2))
                   Access.SaleOrderMessage.Dispose()
                   Access.SaleOrderMessage = New SaleOrder
                   Access.SaleOrderMessage.Show()
                   Messages = Ui.Answer(Sub() Access.SaleOrderMessage.添加AToolStripMenuItem.PerformClick(),
                                        Sub(Shown)
                                            CType(Shown, SaleOrderEdit).Browse.PerformClick()
                                            Shown.Close()
                                        End Sub,
                                        Sub(Shown)
                                            Ui.Choose(0, "3")(Shown)
                                            Shown.Close()
                                        End Sub)
                   ' The order dialog refuses the same shortage in its own wording, without "的".
                   Assert.Equal("编号P1配件库存量不足！", Messages(2))
               End Sub)
    End Sub

    ''' <summary>
    ''' A new number already held by a sale or an order is refused, and the sale that holds it
    ''' keeps its lines; so is an empty number.
    ''' </summary>
    <Fact>
    Public Sub SaleRefusesAnEmptyOrExistingNumber()
        Ui.Run(Sub()
                   Seed()
                   ' S-1 is held by a sale and O-1 only by an order header, so a clash must be
                   ' caught in either table.
                   Record("销售记录", "销售记录材料", "S-1", "未审", 1)
                   Db.InsertRecords("insert into 销售订单 (单号) values ('O-1')")
                   Dim Screen As Sale = OpenSale()
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                                               Sub(Shown)
                                                                   Dim Edit As SaleEdit = Shown
                                                                   Edit.Browse.PerformClick()
                                                                   ' Each number is tried on the same open dialog:
                                                                   ' empty, then the sale's, then the order's.
                                                                   For Each Number As String In {"", "S-1", "O-1"}
                                                                       Edit.OrderID.Text = Number
                                                                       Edit.Button2.PerformClick()
                                                                   Next
                                                                   Edit.Close()
                                                               End Sub, Ui.Choose(0, "2"))
                   ' Skip(2) passes over the first two messages, which come before any save is
                   ' tried.
                   Assert.Equal({"单号不能为空！", "此单号已经存在，请重新输入！", "此单号已经存在，请重新输入！"}, Messages.Skip(2))
                   ' Refused saves write neither a header nor lines, so S-1 keeps its one line and
                   ' no second sale appears.
                   Assert.Equal("1", Count("销售记录材料"))
                   Assert.Equal("1", Count("销售记录"))
               End Sub)
    End Sub

    ''' <summary>
    ''' Once audited, a sale or a sales return can be neither saved from its edit dialog nor
    ''' deleted, and is audited once only; an unaudited sale still can.
    ''' </summary>
    <Fact>
    Public Sub AuditBlocksEditAndDelete()
        Ui.Run(Sub()
                   Seed()
                   Record("销售记录", "销售记录材料", "S-1", "未审", 1)
                   Record("销售记录", "销售记录材料", "S-2", "未审", 1)
                   Record("销售退货记录", "销售退货记录材料", "S-1", "已审", 1)
                   Dim Screen As Sale = OpenSale()
                   ' Row 0 is S-1. After its audit the list keeps only unaudited sales, leaving
                   ' S-2, until 显示所有 lists both again with S-1 first and 已审 in its eighth column.
                   Ui.Pick(Screen.ListView1, 0)
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Screen.审核CToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Ui.Pump()
                   Assert.Equal("审核信息成功！", Messages(1))
                   Assert.Equal("S-2", Screen.ListView1.Items.Cast(Of ListViewItem).Single().Text)
                   Screen.显示所有AToolStripMenuItem.PerformClick()
                   Assert.Equal("S-1,已审", Screen.ListView1.Items(0).Text & "," & Screen.ListView1.Items(0).SubItems(7).Text)
                   Ui.Pick(Screen.ListView1, 0)
                   ' Against the audited S-1, the audit, the delete and the edit's save are each
                   ' refused. The edit dialog still opens, so its caption sits between the second
                   ' and third refusals.
                   Messages = Ui.Answer(Sub()
                                            Screen.审核CToolStripMenuItem.PerformClick()
                                            Screen.删除DToolStripMenuItem.PerformClick()
                                            Screen.修改EToolStripMenuItem.PerformClick()
                                        End Sub, AddressOf Ui.Ok, AddressOf Ui.Ok, Sub(Shown) CType(Shown, SaleEdit).Button2.PerformClick())
                   Assert.Equal({"该记录已审核！", "该记录已审核，无法删除！", "配件销售添加／修改", "该记录已审核，无法修改！"}, Messages)
                   ' Row 1 is the unaudited S-2, and its edit saves.
                   Ui.Pick(Screen.ListView1, 1)
                   Messages = Ui.Answer(Sub() Screen.修改EToolStripMenuItem.PerformClick(),
                                        Sub(Shown)
                                            CType(Shown, SaleEdit).Explain.Text = "改"
                                            CType(Shown, SaleEdit).Button2.PerformClick()
                                        End Sub)
                   Assert.Equal({"配件销售添加／修改", "修改销售信息成功！"}, Messages)
                   Assert.Equal("改", Db.GetUniqueValue("select 说明 from 销售记录 where 单号='S-2'"))
                   Ui.Pump()
                   ' Row 0 is S-2 here. Deleting it leaves S-1 alone in 销售记录 and also removes
                   ' S-2's line, leaving one row in 销售记录材料.
                   Ui.Pick(Screen.ListView1, 0)
                   Ui.Answer(Sub() Screen.删除DToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Assert.Equal("S-1", Db.GetUniqueValue("select group_concat(单号) from 销售记录"))
                   Assert.Equal("1", Count("销售记录材料"))
                   ' The audited return of S-1 can be neither deleted nor saved, and its single
                   ' line stays.
                   Access.BackSaleMessage.Dispose()
                   Access.BackSaleMessage = New BackSale
                   Access.BackSaleMessage.Show()
                   Access.BackSaleMessage.显示所有AToolStripMenuItem.PerformClick()
                   Ui.Pick(Access.BackSaleMessage.ListView1, 0)
                   Messages = Ui.Answer(Sub()
                                            Access.BackSaleMessage.删除DToolStripMenuItem.PerformClick()
                                            Access.BackSaleMessage.修改EToolStripMenuItem.PerformClick()
                                        End Sub, AddressOf Ui.Ok, Sub(Shown) CType(Shown, BackSaleEdit).Button2.PerformClick())
                   Assert.Equal({"该记录已审核，无法删除！", "销售退货添加/修改", "该记录已审核，无法修改！"}, Messages)
                   Assert.Equal("1", Count("销售退货记录材料"))
               End Sub)
    End Sub

    ''' <summary>
    ''' Auditing an order moves that order and its lines, and no other order's, into sales.
    ''' </summary>
    <Fact>
    Public Sub OrderAuditMovesExactlyTheOrdersLines()
        Ui.Run(Sub()
                   Seed()
                   Db.InsertRecords("insert into 销售订单 (单号,客户编号,总额,已收,状态) values ('O-1','G1',20,0,'未审')")
                   Db.InsertRecords("insert into 销售订单 (单号,客户编号,总额,已收,状态) values ('O-2','G1',40,0,'未审')")
                   Db.InsertRecords("insert into 销售订单材料 values ('O-1','P1','刹车片',1,0,20,20)")
                   Db.InsertRecords("insert into 销售订单材料 values ('O-2','P1','刹车片',2,0,20,40)")
                   Access.SaleOrderMessage.Dispose()
                   Access.SaleOrderMessage = New SaleOrder
                   Access.SaleOrderMessage.Show()
                   Ui.Pump()
                   ' Row 1 is O-2, and only that order is audited.
                   Ui.Pick(Access.SaleOrderMessage.ListView1, 1)
                   Ui.Answer(Sub() Access.SaleOrderMessage.审核CToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   ' O-2 arrives in 销售记录 as 已审, and only its line with quantity 2 is copied; the
                   ' cast to integer makes the quantity read "2" whatever numeric form it is
                   ' stored in.
                   Assert.Equal("O-2,已审", String.Join(",", Db.GetDataTable("select 单号,状态 from 销售记录").Rows(0).ItemArray))
                   Assert.Equal("O-2,2", Db.GetUniqueValue("select group_concat(单号 || ',' || cast(数量 as integer), ';') from 销售记录材料"))
                   ' O-1 and its line are still in the order tables after O-2's audit.
                   Assert.Equal("O-1,1", Db.GetUniqueValue("select group_concat(单号 || ',' || cast(数量 as integer), ';') from 销售订单 natural join 销售订单材料"))
               End Sub)
    End Sub
End Class
