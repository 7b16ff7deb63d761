Imports cylalin

''' <summary>
''' Each test seeds its own parts, supplier and employee, opens fresh instances of the screens it
''' drives, and checks both the screens and the purchasing tables.
''' </summary>
Public Class PurchasingTests
    ''' <summary>
    ''' The default MainFrm instance from My.Forms. The tests use its toolbar and menu items, and
    ''' check that it is the MDI parent of the Buy screen.
    ''' </summary>
    Private Shared ReadOnly Property Main() As MainFrm
        Get
            Return cylalin.My.MyProject.Forms.MainFrm
        End Get
    End Property

    ''' <summary>
    ''' Parts P1 (cost 12) and P2 (cost 30), supplier S1 and employee 张三, written through the
    ''' program's own Operation.
    ''' </summary>
    Private Shared Function Seed() As Wuming.Operation
        ' Amounts asserted later come from 进价, not 售价: 3 of P1 and 2 of P2 give 3×12 + 2×30 = 96.
        ' The Operation is returned so the tests query through it.
        Dim Data As New Wuming.Operation(Access.Connection.Connect)
        Data.InsertRecords("insert into 配件材料 (编号,名称,进价,售价) values ('P1','刹车片',12,20)")
        Data.InsertRecords("insert into 配件材料 (编号,名称,进价,售价) values ('P2','机油',30,45)")
        Data.InsertRecords("insert into 供应商信息 (供应商编号,供应商名称) values ('S1','华东汽配')")
        Data.InsertRecords("insert into 员工档案 (姓名) values ('张三')")
        Return Data
    End Function

    Private Shared Function Rows(ByVal Data As Wuming.Operation, ByVal Sql As String) As String
        ' Joins each row's fields with "," and the rows with ";", in the order the query returns
        ' them. An empty result gives "", and a DBNull field gives an empty field.
        Return String.Join(";", Data.GetDataTable(Sql).Rows.Cast(Of DataRow).Select(Function(Row) String.Join(",", Row.ItemArray)))
    End Function

    ''' <summary>
    ''' Answers a selection dialog as Ui.Choose does, then closes it if it is still open.
    ''' </summary>
    Private Shared Function Choose(ByVal Index As Integer, Optional ByVal Quantity As String = Nothing) As Action(Of Form)
        ' Runs the handler that Ui.Choose builds for Index and Quantity, then closes the dialog.
        Return Sub(Shown)
                   Ui.Choose(Index, Quantity)(Shown)
                   Shown.Close()
               End Sub
    End Function

    ''' <summary>
    ''' Answers a find or print-condition dialog: sets one of its boxes and presses its button.
    ''' </summary>
    Private Shared Function Search(ByVal Box As String, ByVal Text As String) As Action(Of Form)
        Return Sub(Shown)
                   ' Controls.Find searches nested controls too. Indexing (0) throws
                   ' IndexOutOfRangeException if no control named Box or Button2 exists.
                   Shown.Controls.Find(Box, True)(0).Text = Text
                   CType(Shown.Controls.Find("Button2", True)(0), Button).PerformClick()
                   ' Pressing the button may already close the dialog, so Close runs only while
                   ' the form is not disposed.
                   If Not Shown.IsDisposed Then Shown.Close()
               End Sub
    End Function

    Private Shared Sub OpenBuy()
        ' The shared Buy screen is replaced so the test starts from a fresh instance, and any list
        ' or filter state an earlier test left behind is gone.
        Access.BuyMessage.Dispose()
        Access.BuyMessage = New Buy
        Access.BuyMessage.Show()
        Ui.Pump()
    End Sub

    ''' <summary>
    ''' 添加 on the open Buy screen: supplier S1 through [浏览....], 3 of P1 and 2 of P2 through
    ''' 浏览, buyer 张三, then 保存.
    ''' </summary>
    Private Shared Function AddPurchase() As List(Of String)
        Dim Messages As List(Of String) = Ui.Answer(Sub() Access.BuyMessage.添加AToolStripMenuItem.PerformClick(),
                                                    Sub(Shown)
                                                        Dim Edit As BuyEdit = Shown
                                                        ' Index 1 of the supplier box brings up the supplier
                                                        ' selection dialog (the second expected message),
                                                        ' which Choose(0) answers with S1, the only seeded
                                                        ' supplier.
                                                        Edit.CmbProviderID.SelectedIndex = 1
                                                        ' Each Browse press brings up a material selection,
                                                        ' answered in turn by Choose(0,"3"), taking P1 ×3,
                                                        ' and Choose(1,"2"), taking P2 ×2.
                                                        Edit.Browse.PerformClick()
                                                        Edit.Browse.PerformClick()
                                                        ' Index 0 is 张三, the only seeded employee, saved as
                                                        ' the buyer.
                                                        Edit.CmbDutyMan.SelectedIndex = 0
                                                        Edit.Button2.PerformClick()
                                                    End Sub, Choose(0), Choose(0, "3"), Choose(1, "2"))
        Ui.Pump()
        Return Messages
    End Function

    Private Shared Sub OpenBuyOrder()
        Access.BuyOrderMessage.Dispose()
        Access.BuyOrderMessage = New BuyOrder
        Access.BuyOrderMessage.Show()
        Ui.Pump()
    End Sub

    ''' <summary>
    ''' 添加 on the open BuyOrder screen: supplier S1, Quantity of part Part, then 保存.
    ''' </summary>
    Private Shared Function AddOrder(ByVal Part As Integer, ByVal Quantity As String) As List(Of String)
        ' Like AddPurchase but with a single Browse: Part 0 picks P1 and Part 1 picks P2, with the
        ' given quantity.
        Dim Messages As List(Of String) = Ui.Answer(Sub() Access.BuyOrderMessage.添加AToolStripMenuItem.PerformClick(),
                                                    Sub(Shown)
                                                        Dim Edit As DTGetOrder = Shown
                                                        Edit.CmbProviderID.SelectedIndex = 1
                                                        Edit.Browse.PerformClick()
                                                        Edit.CmbDutyMan.SelectedIndex = 0
                                                        Edit.Button2.PerformClick()
                                                    End Sub, Choose(0), Choose(Part, Quantity))
        Ui.Pump()
        Return Messages
    End Function

    Private Shared Sub OpenBackBuy()
        Access.BackBuyMessage.Dispose()
        Access.BackBuyMessage = New BackBuy
        Access.BackBuyMessage.Show()
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub BuyAddEditAuditFindAndPrint()
        Ui.Run(Sub()
                   Dim Data As Wuming.Operation = Seed()
                   OpenBuy()
                   Dim Messages As List(Of String) = AddPurchase()
                   ' Expected messages in order: the edit dialog's caption, supplier selection,
                   ' two material selections, and the add success.
                   Assert.Equal({"采购  添加／修改", "供应商选择", "采购材料选择", "采购材料选择", "添加采购记录成功！"}, Messages)
                   Dim Number As String = Access.BuyMessage.ListView1.Items(0).Text
                   Assert.StartsWith("B-", Number)
                   ' Total 96 = 3×12 + 2×30, and 已付 starts at 0 for a new purchase.
                   Assert.Equal(Number & ",S1,华东汽配,张三,96,0", String.Join(",", Data.GetDataTable("select 单号,供应商编号,供应商名称,导购员,总额,已付 from 采购记录").Rows(0).ItemArray))
                   ' Each line's 总额 is 数量 × 单价: 3×12 = 36 and 2×30 = 60.
                   Assert.Equal("P1,刹车片,3,12,36;P2,机油,2,30,60", Rows(Data, "select 配件编号,配件名称,数量,单价,总额 from 采购配件材料 where 单号='" & Number & "'"))
                   ' edit through the main toolbar, which the row's right click enables
                   Ui.Pick(Access.BuyMessage.ListView1, 0)
                   ' Picking the row must enable the main toolbar's edit button, which then opens
                   ' the picked purchase.
                   Assert.True(Main.ToolEdit.Enabled)
                   Dim Lines As Integer
                   Messages = Ui.Answer(Sub() Main.ToolEdit.PerformClick(),
                                        Sub(Shown)
                                            Dim Edit As BuyEdit = Shown
                                            ' The line count is captured inside the handler, while
                                            ' the dialog still holds the loaded lines.
                                            Lines = Edit.ListView1.Items.Count
                                            Edit.AlreadyGet.Text = "50"
                                            Edit.Button2.PerformClick()
                                        End Sub)
                   Assert.Equal(2, Lines)
                   ' Entry 0 belongs to the edit dialog itself, so the success text is entry 1.
                   Assert.Equal("修改采购信息成功！", Messages(1))
                   Assert.Equal("50,张三", Rows(Data, "select 已付,导购员 from 采购记录"))
                   ' Saving the edit must rewrite the lines, not add copies: still 2, not 4.
                   Assert.Equal("2", Data.GetUniqueValue("select count(*) from 采购配件材料"))
                   ' audit: it leaves the list of unaudited purchases; 显示所有 shows it
                   Ui.Pump()
                   ' the reload left no row focused, so the toolbar's 删除 does nothing
                   Main.ToolDel.PerformClick()
                   ' The count stays 1, proving the toolbar delete removed nothing without a
                   ' focused row.
                   Assert.Equal("1", Data.GetUniqueValue("select count(*) from 采购记录"))
                   Ui.Pick(Access.BuyMessage.ListView1, 0)
                   Messages = Ui.Answer(Sub() Access.BuyMessage.审核CToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Ui.Pump()
                   Assert.Equal("审核信息成功！", Messages(1))
                   ' The audited purchase drops out of the default list, which shows only
                   ' unaudited records.
                   Assert.Equal(0, Access.BuyMessage.ListView1.Items.Count)
                   Access.BuyMessage.显示所有AToolStripMenuItem.PerformClick()
                   ' 显示所有 lists audited records too; column 7 holds the status.
                   Assert.Equal("已审", Access.BuyMessage.ListView1.Items(0).SubItems(7).Text)
                   Access.BuyMessage.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   ' 刷新 goes back to the unaudited-only view, so the list empties again.
                   Assert.Equal(0, Access.BuyMessage.ListView1.Items.Count)
                   ' find, then the menu's 采购单查找, then print through its condition dialog
                   Ui.Answer(Sub() Access.BuyMessage.查找FToolStripMenuItem.PerformClick(), Search("ProviderName", "华东"))
                   Assert.Equal(Number, Access.BuyMessage.ListView1.Items(0).Text)
                   ' With an order number that matches nothing, the main menu's find shows only
                   ' its own dialog and leaves the Buy screen's list empty. That screen stays an
                   ' MDI child of Main.
                   Messages = Ui.Answer(Sub() Main.采购查找FToolStripMenuItem.PerformClick(), Search("OrderID", "nothing"))
                   Assert.Equal({"采购  查找"}, Messages)
                   Assert.Equal(0, Access.BuyMessage.ListView1.Items.Count)
                   Assert.Same(Main, Access.BuyMessage.MdiParent)
                   ' One purchase matches S1, so one is printed; for S2 nothing matches, and the
                   ' count is 0.
                   Ui.Answer(Sub() Access.BuyMessage.打印PToolStripMenuItem.PerformClick(), Search("ProviderID", "S1"))
                   Assert.Equal(1, Ui.Printed(Of PrintBuy)())
                   Ui.Answer(Sub() Access.BuyMessage.打印PToolStripMenuItem.PerformClick(), Search("ProviderID", "S2"))
                   Assert.Equal(0, Ui.Printed(Of PrintBuy)())
               End Sub)
    End Sub

    <Fact>
    Public Sub BuyOrderAddEditAuditFindAndPrint()
        Ui.Run(Sub()
                   Dim Data As Wuming.Operation = Seed()
                   OpenBuyOrder()
                   Dim Messages As List(Of String) = AddOrder(1, "4")
                   Assert.Equal({"采购订单  添加/修改", "采购订单供应商", "采购订单材料选择", "添加采购订单成功！"}, Messages)
                   Dim Number As String = Access.BuyOrderMessage.ListView1.Items(0).Text
                   Assert.StartsWith("B-", Number)
                   ' Total 120 = 4×30 for P2, and a new order starts as 未审.
                   Assert.Equal(Number & ",S1,华东汽配,张三,120,未审", String.Join(",", Data.GetDataTable("select 单号,供应商编号,供应商名称,导购员,总额,状态 from 采购订单").Rows(0).ItemArray))
                   Assert.Equal("P2,机油,4,30,120", Rows(Data, "select 配件编号,配件名称,数量,单价,总额 from 采购订单材料"))
                   Ui.Pick(Access.BuyOrderMessage.ListView1, 0)
                   Dim Lines As Integer
                   Messages = Ui.Answer(Sub() Access.BuyOrderMessage.修改EToolStripMenuItem.PerformClick(),
                                        Sub(Shown)
                                            Dim Edit As DTGetOrder = Shown
                                            Lines = Edit.ListView1.Items.Count
                                            Edit.Explain.Text = "急"
                                            ' A new arrival date is saved here, then checked by
                                            ' reopening the edit dialog.
                                            Edit.DTHappen.Value = #2/3/2025#
                                            Edit.Button2.PerformClick()
                                        End Sub)
                   ' The order was built with one line, so the edit dialog must load exactly one.
                   Assert.Equal(1, Lines)
                   Assert.Equal("修改采购订单信息成功！", Messages(1))
                   Assert.Equal("急,张三", Rows(Data, "select 说明,导购员 from 采购订单"))
                   ' an edit reopens with the arrival date it saved
                   Dim Arrival As Date
                   ' This reopens the edit only to read the stored arrival date, closing without
                   ' saving.
                   Ui.Answer(Sub() Access.BuyOrderMessage.修改EToolStripMenuItem.PerformClick(), Sub(Shown)
                                                                                                  Arrival = CType(Shown, DTGetOrder).DTHappen.Value.Date
                                                                                                  Shown.Close()
                                                                                              End Sub)
                   Assert.Equal(#2/3/2025#, Arrival)
                   Ui.Answer(Sub() Access.BuyOrderMessage.查找FToolStripMenuItem.PerformClick(), Search("OrderID", Number))
                   Assert.Equal(Number, Access.BuyOrderMessage.ListView1.Items(0).Text)
                   Ui.Answer(Sub() Access.BuyOrderMessage.打印PToolStripMenuItem.PerformClick(), Search("ProviderName", "华东"))
                   Assert.Equal(1, Ui.Printed(Of PrintBuyOrder)())
                   ' audit moves the order and its line into the purchases
                   Ui.Pick(Access.BuyOrderMessage.ListView1, 0)
                   Messages = Ui.Answer(Sub() Access.BuyOrderMessage.审核CToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Ui.Pump()
                   ' Auditing an order must move it into the purchases, as the message and the
                   ' table checks below show.
                   Assert.Equal("审核信息成功！并成功的转入采购库存！", Messages(1))
                   Assert.Equal(0, Access.BuyOrderMessage.ListView1.Items.Count)
                   Access.BuyOrderMessage.显示全部AToolStripMenuItem.PerformClick()
                   ' Even 显示全部 shows nothing: the audited order is gone from 采购订单, not just
                   ' hidden.
                   Assert.Equal(0, Access.BuyOrderMessage.ListView1.Items.Count)
                   ' The purchase keeps the order's number, is already 已审, and carries its total
                   ' of 120.
                   Assert.Equal(Number & ",已审,120", Rows(Data, "select 单号,状态,总额 from 采购记录"))
                   ' The order's one line, P2 ×4 = 120, is copied into the purchase lines under
                   ' the same number.
                   Assert.Equal("P2,4,120", Rows(Data, "select 配件编号,数量,总额 from 采购配件材料 where 单号='" & Number & "'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub BackBuyAddEditAuditFindAndPrint()
        Ui.Run(Sub()
                   Dim Data As Wuming.Operation = Seed()
                   OpenBuy()
                   AddPurchase()
                   Dim Purchase As String = Access.BuyMessage.ListView1.Items(0).Text
                   Ui.Pick(Access.BuyMessage.ListView1, 0)
                   ' A return is accepted only for an audited purchase, so the purchase is audited
                   ' and its screen closed before BackBuy opens.
                   Ui.Answer(Sub() Access.BuyMessage.审核CToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Access.BuyMessage.Close()
                   OpenBackBuy()
                   Dim Loaded As String = ""
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Access.BackBuyMessage.添加AToolStripMenuItem.PerformClick(),
                                                               Sub(Shown)
                                                                   Dim Edit As BackBuyEdit = Shown
                                                                   ' Choosing index 0 of OrderID brings up 采购单选择, which
                                                                   ' Choose(0) answers with the audited purchase.
                                                                   Edit.OrderID.SelectedIndex = 0
                                                                   ' Captured inside the handler: the supplier, staff,
                                                                   ' total and line count the dialog loaded from the
                                                                   ' chosen purchase.
                                                                   Loaded = String.Join(",", Edit.CmbProviderID.Text, Edit.CmbDutyMan.Text, Edit.AllCount.Text, Edit.ListView1.Items.Count)
                                                                   Edit.Button2.PerformClick()
                                                               End Sub, Choose(0))
                   Ui.Pump()
                   Assert.Equal({"采购退货添加/修改", "采购单选择", "采购退货成功！"}, Messages)
                   ' The return copies S1, 张三, the total 96 and both lines from the purchase.
                   Assert.Equal("S1,张三,96,2", Loaded)
                   ' The return record reuses the purchase's number and starts as 未审.
                   Assert.Equal(Purchase & ",S1,华东汽配,张三,96,未审", Rows(Data, "select 单号,供应商编号,供应商名称,退货员,总额,状态 from 采购退货记录"))
                   ' Both lines come over unchanged: P1 3 → 36 and P2 2 → 60.
                   Assert.Equal("P1,3,36;P2,2,60", Rows(Data, "select 配件编号,数量,总额 from 采购退货配件材料 where 单号='" & Purchase & "'"))
                   Assert.Equal(Purchase, Access.BackBuyMessage.ListView1.Items(0).Text)
                   Ui.Pick(Access.BackBuyMessage.ListView1, 0)
                   Messages = Ui.Answer(Sub() Access.BackBuyMessage.修改EToolStripMenuItem.PerformClick(),
                                        Sub(Shown)
                                            Dim Edit As BackBuyEdit = Shown
                                            ' Only 已收 changes. The staff must stay 张三, and the
                                            ' line count must stay 2.
                                            Edit.AlreadyGet.Text = "96"
                                            Edit.Button2.PerformClick()
                                        End Sub)
                   Assert.Equal("修改采购退货成功！", Messages(1))
                   Assert.Equal("96,张三", Rows(Data, "select 已收,退货员 from 采购退货记录"))
                   Assert.Equal("2", Data.GetUniqueValue("select count(*) from 采购退货配件材料"))
                   Ui.Answer(Sub() Access.BackBuyMessage.查找FToolStripMenuItem.PerformClick(),
                             Sub(Shown)
                                 Dim Find As BackBuyFind = Shown
                                 ' The find combines the staff box (index 0, 张三) with the supplier
                                 ' name, and closes the find dialog itself after pressing Button2.
                                 Find.CmbDutyMan.SelectedIndex = 0
                                 Find.ProviderName.Text = "华东"
                                 Find.Button2.PerformClick()
                                 Find.Close()
                             End Sub)
                   Assert.Equal(Purchase, Access.BackBuyMessage.ListView1.Items(0).Text)
                   Ui.Answer(Sub() Access.BackBuyMessage.打印PToolStripMenuItem.PerformClick(), Search("OrderID", Purchase))
                   Assert.Equal(1, Ui.Printed(Of PrintBackBuy)())
                   ' The list is refreshed before picking, so the audit acts on the current
                   ' record.
                   Access.BackBuyMessage.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Ui.Pick(Access.BackBuyMessage.ListView1, 0)
                   Messages = Ui.Answer(Sub() Access.BackBuyMessage.审核CToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Ui.Pump()
                   Assert.Equal("审核信息成功！", Messages(1))
                   Assert.Equal(0, Access.BackBuyMessage.ListView1.Items.Count)
                   Access.BackBuyMessage.显示所有AToolStripMenuItem.PerformClick()
                   ' After the audit, 显示所有 brings the record back, marked 已审 in column 7.
                   Assert.Equal("已审", Access.BackBuyMessage.ListView1.Items(0).SubItems(7).Text)
                   Ui.Pick(Access.BackBuyMessage.ListView1, 0)
                   ' No handler is passed, so the delete must be refused at once with this single
                   ' message and no confirmation.
                   Assert.Equal({"该记录已审核，无法删除！"}, Ui.Answer(Sub() Access.BackBuyMessage.删除DToolStripMenuItem.PerformClick()))
               End Sub)
    End Sub

    <Fact>
    Public Sub BuySortedRanksPartsByAmountAndPrints()
        Ui.Run(Sub()
                   Seed()
                   OpenBuy()
                   AddPurchase()
                   Access.SortBuy.Dispose()
                   Access.SortBuy = New BuySorted
                   Access.SortBuy.Show()
                   Ui.Pump()
                   ' Parts are ranked by amount, highest first: P2 (60) comes before P1 (36)
                   ' although P1 has the larger quantity. The cells are code, name, quantity and
                   ' amount.
                   Assert.Equal({"P2,机油,2,60", "P1,刹车片,3,36"}, Access.SortBuy.ListView1.Items.Cast(Of ListViewItem).Select(Function(Item) String.Join(",", Item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(Cell) Cell.Text))))
                   AddPurchase()
                   Access.SortBuy.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   ' After a second identical purchase, P2's amount sums across both: 60 + 60 =
                   ' 120, still first.
                   Assert.Equal("120", Access.SortBuy.ListView1.Items(0).SubItems(3).Text)
                   Access.SortBuy.打印PToolStripMenuItem.PerformClick()
                   ' Two ranked parts give 2 printed rows.
                   Assert.Equal(2, Ui.Printed(Of PrintBuySorted)())
               End Sub)
    End Sub

    <Fact>
    Public Sub AuditedPurchaseCannotBeEditedDeletedOrAuditedAgain()
        Ui.Run(Sub()
                   Dim Data As Wuming.Operation = Seed()
                   OpenBuy()
                   AddPurchase()
                   AddPurchase()
                   ' Row 1 is kept and row 0 is deleted, so the checks below can tell which
                   ' purchase was removed.
                   Dim Kept As String = Access.BuyMessage.ListView1.Items(1).Text
                   Ui.Pick(Access.BuyMessage.ListView1, 0)
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Access.BuyMessage.删除DToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Ui.Pump()
                   ' A confirmed delete shows only its confirmation, with no success text.
                   Assert.Equal({"确认要删除这条记录吗？"}, Messages)
                   Assert.Equal(Kept, Rows(Data, "select distinct 单号 from 采购记录"))
                   ' Only the kept purchase's two lines remain, so the delete also removed the
                   ' deleted purchase's lines.
                   Assert.Equal(Kept & ";" & Kept, Rows(Data, "select 单号 from 采购配件材料"))
                   Ui.Pick(Access.BuyMessage.ListView1, 0)
                   Ui.Answer(Sub() Access.BuyMessage.审核CToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Ui.Pump()
                   ' 显示所有 is needed because the audited purchase left the default list.
                   Access.BuyMessage.显示所有AToolStripMenuItem.PerformClick()
                   Ui.Pick(Access.BuyMessage.ListView1, 0)
                   Messages = Ui.Answer(Sub() Access.BuyMessage.修改EToolStripMenuItem.PerformClick(),
                                        Sub(Shown)
                                            Dim Edit As BuyEdit = Shown
                                            Edit.AlreadyGet.Text = "1"
                                            Edit.Button2.PerformClick()
                                        End Sub)
                   Messages.AddRange(Ui.Answer(Sub() Access.BuyMessage.删除DToolStripMenuItem.PerformClick()))
                   Messages.AddRange(Ui.Answer(Sub() Access.BuyMessage.审核CToolStripMenuItem.PerformClick()))
                   ' The edit dialog still opens (its caption), but its save is refused. Delete
                   ' and audit are refused outright.
                   Assert.Equal({"采购  添加／修改", "该记录已审核，无法修改！", "该记录已审核，无法删除！", "该记录已审核！"}, Messages)
                   ' The refused edit left 已付 at 0, and the status stays 已审.
                   Assert.Equal("0,已审", Rows(Data, "select 已付,状态 from 采购记录"))
                   Assert.Equal("2", Data.GetUniqueValue("select count(*) from 采购配件材料"))
               End Sub)
    End Sub

    <Fact>
    Public Sub OrderAuditMovesExactlyThatOrderAndItsLines()
        Ui.Run(Sub()
                   Dim Data As Wuming.Operation = Seed()
                   OpenBuyOrder()
                   AddOrder(0, "1")
                   AddOrder(1, "2")
                   ' Row 1 is the second order (P2 ×2) and row 0 the first (P1 ×1); only row 1 is
                   ' audited.
                   Dim Moved As String = Access.BuyOrderMessage.ListView1.Items(1).Text
                   Dim Kept As String = Access.BuyOrderMessage.ListView1.Items(0).Text
                   Ui.Pick(Access.BuyOrderMessage.ListView1, 1)
                   Ui.Answer(Sub() Access.BuyOrderMessage.审核CToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Ui.Pump()
                   Assert.Equal(Kept, Access.BuyOrderMessage.ListView1.Items(0).Text)
                   ' The unaudited order must stay where it was, with its own line: P1 ×1 = 12.
                   Assert.Equal(Kept & ",未审", Rows(Data, "select 单号,状态 from 采购订单"))
                   Assert.Equal(Kept & ",P1,1,12", Rows(Data, "select 单号,配件编号,数量,总额 from 采购订单材料"))
                   Assert.Equal(Moved & ",S1,华东汽配,张三,60,已审", Rows(Data, "select 单号,供应商编号,供应商名称,导购员,总额,状态 from 采购记录"))
                   ' select * shows the purchase line holds exactly the moved order's line:
                   ' number, part, name, quantity, price, amount.
                   Assert.Equal(Moved & ",P2,机油,2,30,60", Rows(Data, "select * from 采购配件材料"))
                   Ui.Pick(Access.BuyOrderMessage.ListView1, 0)
                   Ui.Answer(Sub() Access.BuyOrderMessage.删除DToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   ' Deleting the remaining order removes its lines too, leaving both tables
                   ' empty.
                   Assert.Equal("0,0", Data.GetUniqueValue("select count(*) from 采购订单") & "," & Data.GetUniqueValue("select count(*) from 采购订单材料"))
               End Sub)
    End Sub

    ''' <summary>
    ''' A line is quantity times the part's cost; the total is the sum of the lines, fractions
    ''' kept, and follows a line taken out with the edit dialog's 删除.
    ''' </summary>
    <Fact>
    Public Sub TotalsAreQuantityTimesPrice()
        Ui.Run(Sub()
                   Dim Data As Wuming.Operation = Seed()
                   ' P2's cost becomes 22.5 so that the totals must keep fractions.
                   Data.UpdateRecords("update 配件材料 set 进价=22.5 where 编号='P2'")
                   OpenBuy()
                   Dim Totals As String = ""
                   Ui.Answer(Sub() Access.BuyMessage.添加AToolStripMenuItem.PerformClick(),
                             Sub(Shown)
                                 Dim Edit As BuyEdit = Shown
                                 ' Browse adds P1 ×3 = 36 through Choose(0,"3"). The edit dialog's
                                 ' own 添加 adds P2 ×3 = 67.5 through Choose(1,"3"), for a total of
                                 ' 103.5.
                                 Edit.Browse.PerformClick()
                                 Edit.添加AToolStripMenuItem.PerformClick()
                                 Totals = Edit.AllCount.Text
                                 Ui.Pick(Edit.ListView1, 0)
                                 Edit.删除DToolStripMenuItem.PerformClick()
                                 Totals &= "," & Edit.AllCount.Text
                                 Edit.Button2.PerformClick()
                             End Sub, Choose(0, "3"), Choose(1, "3"))
                   Assert.Equal("103.5,67.5", Totals)
                   Assert.Equal("67.5", Data.GetUniqueValue("select 总额 from 采购记录"))
                   ' Only the P2 line is saved, with its fractional price and amount intact.
                   Assert.Equal("P2,3,22.5,67.5", Rows(Data, "select 配件编号,数量,单价,总额 from 采购配件材料"))
               End Sub)
    End Sub

    ''' <summary>
    ''' 修改 > 数量 and 单价 on a picked line: Enter sets the line's quantity or unit price, its
    ''' amount and the total, and the box shows its prompt again.
    ''' </summary>
    <Fact>
    Public Sub ChangingQuantityOrPriceSetsTheLineAndTotal()
        Ui.Run(Sub()
                   Dim Data As Wuming.Operation = Seed()
                   OpenBuy()
                   Dim Seen As New List(Of String)
                   Ui.Answer(Sub() Access.BuyMessage.添加AToolStripMenuItem.PerformClick(),
                             Sub(Shown)
                                 Dim Edit As BuyEdit = Shown
                                 Edit.Browse.PerformClick()
                                 Edit.添加AToolStripMenuItem.PerformClick()
                                 Ui.Pick(Edit.ListView1, 1)
                                 For Each Box As ToolStripTextBox In {Edit.数量NToolStripMenuItem, Edit.单价PToolStripMenuItem}
                                     Box.Text = If(Box Is Edit.数量NToolStripMenuItem, "12", "22.5")
                                     ' OnKeyDown is protected, so it is invoked by reflection on
                                     ' the hosted TextBox to deliver Enter without a real
                                     ' keystroke.
                                     GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Box.TextBox, {New KeyEventArgs(Keys.Enter)})
                                     ' After each Enter this records the line's quantity, price
                                     ' and amount, the total, and the box text.
                                     Seen.Add(Edit.ListView1.Items(1).SubItems(2).Text & "," & Edit.ListView1.Items(1).SubItems(3).Text & "," & Edit.ListView1.Items(1).SubItems(4).Text & "," & Edit.AllCount.Text & "," & Box.Text)
                                 Next
                                 Edit.Button2.PerformClick()
                             End Sub, Choose(0, "3"), Choose(1, "2"))
                   ' Quantity 12 gives 12×30 = 360 and a total of 36+360 = 396. Price 22.5 then
                   ' gives 12×22.5 = 270 and a total of 306. Each box goes back to its prompt.
                   Assert.Equal({"12,30,360,396,修改数量按回车确认", "12,22.5,270,306,修改单价按回车确认"}, Seen)
                   Assert.Equal("306", Data.GetUniqueValue("select 总额 from 采购记录"))
                   Assert.Equal("P1,3,12,36;P2,12,22.5,270", Rows(Data, "select 配件编号,数量,单价,总额 from 采购配件材料"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ChecksOnNumbersAndReturnsShowTheirMessages()
        Ui.Run(Sub()
                   Dim Data As Wuming.Operation = Seed()
                   OpenBuyOrder()
                   ' Order numbers also begin with "B-", so an order's number can be typed as a
                   ' purchase number.
                   AddOrder(0, "1")
                   Dim Order As String = Access.BuyOrderMessage.ListView1.Items(0).Text
                   Access.BuyOrderMessage.Close()
                   OpenBuy()
                   AddPurchase()
                   Dim Purchase As String = Access.BuyMessage.ListView1.Items(0).Text
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Access.BuyMessage.添加AToolStripMenuItem.PerformClick(),
                                                               Sub(Shown)
                                                                   Dim Edit As BuyEdit = Shown
                                                                   Edit.Browse.PerformClick()
                                                                   ' An empty number is refused first. Then the
                                                                   ' existing order's number is refused as already
                                                                   ' taken.
                                                                   Edit.OrderID.Text = ""
                                                                   Edit.Button2.PerformClick()
                                                                   Edit.OrderID.Text = Order
                                                                   Edit.Button2.PerformClick()
                                                                   Edit.Close()
                                                               End Sub, Choose(0, "1"))
                   Assert.Equal({"采购  添加／修改", "采购材料选择", "单号不能为空！", "此单号已经存在，请重新输入！"}, Messages)
                   ' Neither refused save created a purchase, so only the one from AddPurchase
                   ' exists.
                   Assert.Equal("1", Data.GetUniqueValue("select count(*) from 采购记录"))
                   ' a refused number takes none of the dialog's lines
                   Assert.Equal("0", Data.GetUniqueValue("select count(*) from 采购配件材料 where 单号='" & Order & "'"))
                   ' a return takes only an audited purchase, and only once
                   Access.BuyMessage.Close()
                   OpenBackBuy()
                   ' Picks the first purchase, tries to save, then closes the dialog by hand,
                   ' since a refused save leaves it open.
                   Dim Pick As Action(Of Form) = Sub(Shown)
                                                     Dim Edit As BackBuyEdit = Shown
                                                     Edit.OrderID.SelectedIndex = 0
                                                     Edit.Button2.PerformClick()
                                                     Edit.Close()
                                                 End Sub
                   Messages = Ui.Answer(Sub() Access.BackBuyMessage.添加AToolStripMenuItem.PerformClick(), Pick, Choose(0))
                   ' The purchase is still unaudited, so the choice is refused and the number
                   ' stays empty; the save then reports the empty number.
                   Assert.Equal({"采购退货添加/修改", "采购单选择", "未审记录无法退货，请重新选择或直接修改采购单！", "单号不能为空！"}, Messages.Take(4))
                   ' The purchase is audited directly in the table so the next return can go
                   ' through.
                   Data.UpdateRecords("update 采购记录 set 状态='已审'")
                   Messages = Ui.Answer(Sub() Access.BackBuyMessage.添加AToolStripMenuItem.PerformClick(), Pick, Choose(0))
                   Assert.Equal("采购退货成功！", Messages(2))
                   Messages = Ui.Answer(Sub() Access.BackBuyMessage.添加AToolStripMenuItem.PerformClick(), Pick, Choose(0))
                   ' A second return of the same purchase is refused at the same position in the
                   ' message list.
                   Assert.Equal("此单已经退货，请重新选择！", Messages(2))
                   Assert.Equal(Purchase, Data.GetUniqueValue("select 单号 from 采购退货记录"))
                   Ui.Pump()
                   Ui.Pick(Access.BackBuyMessage.ListView1, 0)
                   Ui.Answer(Sub() Access.BackBuyMessage.删除DToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   ' Deleting the return removes both the record and its lines.
                   Assert.Equal("0,0", Data.GetUniqueValue("select count(*) from 采购退货记录") & "," & Data.GetUniqueValue("select count(*) from 采购退货配件材料"))
               End Sub)
    End Sub

    ''' <summary>
    ''' 选择 is on while a row is selected and off once none is, also when the selection comes from
    ''' the keyboard rather than a click.
    ''' </summary>
    <Fact>
    Public Sub SelectButtonsFollowTheSelection()
        Ui.Run(Sub()
                   ' The guest row gives GuestListForSelect something to list; Seed fills the
                   ' other three dialogs' lists.
                   Seed().InsertRecords("insert into 客户信息 (客户编号,客户名称) values ('G1','甲')")
                   Dim States As New List(Of String)
                   For Each Dialog As Form In {New BuyOrderProviderSelect, New BuyOrderMaterialSelect, New BuyMaterialListForSelect, New GuestListForSelect}
                       Dialog.Show()
                       Ui.Pump()
                       Dim List As ListView = Dialog.Controls.Find("ListView1", True)(0)
                       Dim Button As Control = Dialog.Controls.Find("ButSelect", True)(0)
                       ' Selection is set in code, not by a click, and ButSelect must still follow
                       ' it on and off.
                       List.Items(0).Selected = True
                       States.Add(Button.Enabled)
                       List.Items(0).Selected = False
                       States.Add(Button.Enabled)
                       Dialog.Close()
                   Next
                   ' One True,False pair for each of the four dialogs, in the order they were
                   ' opened.
                   Assert.Equal("True,False,True,False,True,False,True,False", String.Join(",", States))
               End Sub)
    End Sub
End Class
