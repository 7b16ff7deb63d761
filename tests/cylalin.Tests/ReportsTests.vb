Imports cylalin

''' <summary>
''' Tests for the report, count and condition screens: each test inserts rows through
''' Wuming.Operation, opens or refreshes a screen, and compares its list or its printed report row
''' by row, with each row's cells joined by "|".
''' </summary>
Public Class ReportsTests
    ''' <summary>
    ''' A new Wuming.Operation over Access.Connection.Connect is made on every call, so tests can
    ''' call Data() once per insert.
    ''' </summary>
    Private Shared Function Data() As Wuming.Operation
        Return New Wuming.Operation(Access.Connection.Connect)
    End Function

    ''' <summary>
    ''' The rows the viewer of the report window opened last holds, each as its cells joined by "|".
    ''' </summary>
    Private Shared Function Printed() As List(Of String)
        ' Ui.Pump runs before the last open form is read, so the report window opened by the click
        ' just before this call is the one taken.
        Ui.Pump(100)
        ' The form is declared As Object, so CrystalReportViewer1 and Close are resolved by late
        ' binding and the report form's own type need not be named.
        Dim Report As Object = Application.OpenForms(Application.OpenForms.Count - 1)
        Dim Grid As DataGridView = Report.CrystalReportViewer1.Grid
        ' Cell.Value & "" turns a Nothing cell into an empty segment instead of failing. For
        ' example, the cells "P1", Nothing, "3" give "P1||3".
        Dim Rows As List(Of String) = Grid.Rows.Cast(Of DataGridViewRow).Select(Function(Row) String.Join("|", Row.Cells.Cast(Of DataGridViewCell).Select(Function(Cell) Cell.Value & ""))).ToList()
        ' Closing the window matters because the next Printed() call reads whatever form was
        ' opened last, and it must not pick this one up again.
        Report.Close()
        Return Rows
    End Function

    ''' <summary>
    ''' The rows of a list, each as its cells joined by "|".
    ''' </summary>
    Private Shared Function Listed(ByVal List As ListView) As List(Of String)
        ' SubItems(0) is the item's own text, so it forms the first segment. For example, P1 with
        ' subitems 刹车片 and 博世 gives "P1|刹车片|博世".
        Return List.Items.Cast(Of ListViewItem).Select(Function(Item) String.Join("|", Item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(Cell) Cell.Text))).ToList()
    End Function

    ''' <summary>
    ''' Opens a condition dialog with Open (modal or not), types each name/text pair of Typed into
    ''' the box of that name, presses 查询 (Button2) and returns the 单号 of the rows its report shows.
    ''' </summary>
    Private Shared Function Report(ByVal Open As Action, ByVal ParamArray Typed() As String) As List(Of String)
        ' Typed holds pairs: an even index is a control name and the next index is its text, so it
        ' must have an even length. Controls.Find searches all children, and (0) takes the first
        ' match.
        Dim Fill As Action(Of Form) = Sub(Dialog)
                                          For i As Integer = 0 To Typed.Length - 1 Step 2
                                              Dialog.Controls.Find(Typed(i), True)(0).Text = Typed(i + 1)
                                          Next
                                          CType(Dialog.Controls.Find("Button2", True)(0), Button).PerformClick()
                                      End Sub
        ' When Ui.Answer reports nothing, Fill is applied to the last open form instead. This
        ' covers a dialog that is shown without blocking.
        If Ui.Answer(Open, Fill).Count = 0 Then Fill(Application.OpenForms(Application.OpenForms.Count - 1))
        ' The first segment of each printed row is taken as the 单号.
        Return Printed().Select(Function(Row) Row.Split("|"c)(0)).ToList()
    End Function

    <Fact>
    Public Sub InWaMaterialCountsStockWritesItAndPrintsIt()
        Ui.Run(Sub()
                   Dim Db As Wuming.Operation = Data()
                   Db.InsertRecords("insert into 配件材料 (编号,名称,品牌,型号) values ('P1','刹车片','博世','A')")
                   Db.InsertRecords("insert into 采购配件材料 (配件编号,数量) values ('P1',10)")
                   Db.InsertRecords("insert into 销售记录材料 (材料编号,数量) values ('P1',4)")
                   ' The shared InWaMaterial is disposed and replaced by a new one, so the screen
                   ' is built after the rows above exist.
                   Access.InWaCount.Dispose()
                   Access.InWaCount = New InWaMaterial
                   Access.InWaCount.Show()
                   Ui.Pump()
                   ' 10 purchased less 4 sold leaves 6 in stock.
                   Assert.Equal({"P1|刹车片|博世|A|10|4|6"}, Listed(Access.InWaCount.ListView1))
                   Db.InsertRecords("insert into 销售记录材料 (材料编号,数量) values ('P1',1)")
                   ' One more sale of 1 makes 5 sold. 刷新 must reload the list, giving 10, 5 and 5.
                   Access.InWaCount.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.Equal({"P1|刹车片|博世|A|10|5|5"}, Listed(Access.InWaCount.ListView1))
                   Access.InWaCount.打印PToolStripMenuItem.PerformClick()
                   ' The printed report must carry the same cells, in the same order, as the list.
                   Assert.Equal({"P1|刹车片|博世|A|10|5|5"}, Printed())
               End Sub)
    End Sub

    ''' <summary>
    ''' Purchased is the purchase lines less the purchase returns, sold the sale lines less the sale
    ''' returns, in stock the one less the other: 0 for a part without lines, below 0 when more
    ''' was sold than bought.
    ''' </summary>
    <Fact>
    Public Sub StockIsPurchasesLessReturnsLessSales()
        Ui.Run(Sub()
                   Dim Db As Wuming.Operation = Data()
                   For Each Part As String In {"P1", "P2", "P3"}
                       Db.InsertRecords("insert into 配件材料 (编号,名称,品牌,型号) values ('" & Part & "','','','')")
                   Next
                   Db.InsertRecords("insert into 采购配件材料 (配件编号,数量) values ('P1',6)")
                   Db.InsertRecords("insert into 采购配件材料 (配件编号,数量) values ('P1',4)")
                   Db.InsertRecords("insert into 采购退货配件材料 (配件编号,数量) values ('P1',2)")
                   Db.InsertRecords("insert into 销售记录材料 (材料编号,数量) values ('P1',4)")
                   Db.InsertRecords("insert into 销售退货记录材料 (材料编号,数量) values ('P1',1)")
                   Db.InsertRecords("insert into 销售记录材料 (材料编号,数量) values ('P3',2)")
                   Access.InWaCount.Dispose()
                   Access.InWaCount = New InWaMaterial
                   Access.InWaCount.Show()
                   Ui.Pump()
                   ' P1 gives purchased 6+4−2=8, sold 4−1=3 and stock 5. P2 has no lines, so it
                   ' shows 0|0|0. P3 gives purchased 0, sold 2 and stock −2. The empty names,
                   ' brands and models leave the empty segments between the cells.
                   Assert.Equal({"P1||||8|3|5", "P2||||0|0|0", "P3||||0|2|-2"}, Listed(Access.InWaCount.ListView1))
               End Sub)
    End Sub

    <Fact>
    Public Sub CountMoneyShowsTheSixTotalsWritesThemAndPrintsThem()
        Ui.Run(Sub()
                   Dim Screen As New CountMoney
                   Screen.Show()
                   Ui.Pump()
                   ' Before any rows are inserted, every one of the six rows ends with 0|0 and a
                   ' blank last cell.
                   Assert.All(Listed(Screen.ListView1), Sub(Row) Assert.EndsWith("|0|0| ", Row))
                   Dim Db As Wuming.Operation = Data()
                   Db.InsertRecords("insert into 采购记录 (单号,总额,已付) values ('B1',100,60)")
                   Db.InsertRecords("insert into 采购记录 (单号,总额,已付) values ('B2',50,50)")
                   Db.InsertRecords("insert into 销售订单 (单号,总额,已收) values ('S1',30,10)")
                   Screen.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   ' B1 and B2 give a 总额 of 100+50=150 and an 已付 of 60+50=110. S1 alone fills the
                   ' 销售订单 row with 30 and 10. Every other row stays at 0.
                   Assert.Equal({"采购配件|付出|150|110| ", "采购退货|收入|0|0| ", "销售配件|收入|0|0| ", "销售退货|付出|0|0| ", "采购订单|付出|0|0| ", "销售订单|收入|30|10| "}, Listed(Screen.ListView1))
                   ' each heading sits over its values
                   Assert.Equal({"项目用途=采购配件", "类型=付出", "金额=150", "交易=110"}, Screen.ListView1.Columns.Cast(Of ColumnHeader).Select(Function(Column) Column.Text & "=" & Screen.ListView1.Items(0).SubItems(Column.Index).Text))
                   Screen.打印PToolStripMenuItem.PerformClick()
                   ' The printed order differs from the list: the amount comes before the type,
                   ' and there is no trailing blank cell.
                   Assert.Equal({"采购配件|150|付出|110", "采购退货|0|收入|0", "销售配件|0|收入|0", "销售退货|0|付出|0", "采购订单|0|付出|0", "销售订单|30|收入|10"}, Printed())
               End Sub)
    End Sub

    <Fact>
    Public Sub TodayMoneyCountOpenedDirectlyFillsAndPrints()
        Ui.Run(Sub()
                   Data().InsertRecords("insert into 销售退货记录 (单号,总额,已付,日期) values ('R1',20,20,'2024-05-01')")
                   Dim Screen As New TodayMoneyCount
                   Screen.Show()
                   Ui.Pump()
                   ' Index 3 is the fourth of the rows, the 销售退货 row, in the same order as
                   ' CountMoney. R1 fills it with 20 and 20.
                   Assert.Equal("销售退货|付出|20|20| ", Listed(Screen.ListView1)(3))
                   Screen.打印PToolStripMenuItem.PerformClick()
                   ' The printed row takes the same reordering as CountMoney's print: name,
                   ' amount, type, trade.
                   Assert.Equal("销售退货|20|付出|20", Printed()(3))
               End Sub)
    End Sub

    <Fact>
    Public Sub MasterDataReportsListEveryRecord()
        Ui.Run(Sub()
                   Dim Main As MainFrm = cylalin.My.MyProject.Forms.MainFrm
                   Main.员工档案报表EToolStripMenuItem.PerformClick()
                   ' With no employee records, the report has no rows at all.
                   Assert.Empty(Printed())
                   Dim Db As Wuming.Operation = Data()
                   Db.InsertRecords("insert into 员工档案 (姓名) values ('李四')")
                   Db.InsertRecords("insert into 客户信息 (客户编号) values ('G1')")
                   Db.InsertRecords("insert into 会员信息 (卡号) values ('M1')")
                   Db.InsertRecords("insert into 配件材料 (编号) values ('P1')")
                   Db.InsertRecords("insert into 供应商信息 (供应商编号) values ('V1')")
                   Main.员工档案报表EToolStripMenuItem.PerformClick()
                   ' Single() also asserts that exactly one row is printed for the one inserted
                   ' record.
                   Assert.Equal("李四", Printed().Single().Split("|"c)(0))
                   Main.客户档案报表GToolStripMenuItem.PerformClick()
                   Assert.Equal("G1", Printed().Single().Split("|"c)(0))
                   Main.会员档案报表MToolStripMenuItem.PerformClick()
                   Assert.Equal("M1", Printed().Single().Split("|"c)(0))
                   Main.配件档案报表ToolStripMenuItem.PerformClick()
                   Assert.Equal("P1", Printed().Single().Split("|"c)(0))
                   Main.供应商档案ToolStripMenuItem1.PerformClick()
                   Assert.Equal("V1", Printed().Single().Split("|"c)(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub ConditionReportsShowOnlyTheMatchingRecords()
        Ui.Run(Sub()
                   ' Each of the six tables gets A1 and B2, so every report below must keep B2 and
                   ' drop A1 when "B" is typed into OrderID.
                   For Each Table As String In {"采购记录", "采购订单", "采购退货记录", "销售记录", "销售订单", "销售退货记录"}
                       Data().InsertRecords("insert into " & Table & " (单号) values ('A1')")
                       Data().InsertRecords("insert into " & Table & " (单号) values ('B2')")
                   Next
                   Dim Main As MainFrm = cylalin.My.MyProject.Forms.MainFrm
                   Assert.Equal({"B2"}, Report(Sub() Main.配件采购记录报表BToolStripMenuItem.PerformClick(), "OrderID", "B"))
                   Assert.Equal({"B2"}, Report(Sub() Main.配件采购订单报表OToolStripMenuItem.PerformClick(), "OrderID", "B"))
                   Assert.Equal({"B2"}, Report(Sub() Main.配件退货记录报表RToolStripMenuItem.PerformClick(), "OrderID", "B"))
                   Assert.Equal({"B2"}, Report(Sub() Main.销售记录报表SToolStripMenuItem.PerformClick(), "OrderID", "B"))
                   Assert.Equal({"B2"}, Report(Sub() Main.销售订单报表OToolStripMenuItem.PerformClick(), "OrderID", "B"))
                   Assert.Equal({"B2"}, Report(Sub() Main.销售退货报表RToolStripMenuItem.PerformClick(), "OrderID", "B"))
               End Sub)
    End Sub

    ''' <summary>
    ''' Each box filled in a condition dialog keeps the rows whose field holds its text, quotes
    ''' included; all filled boxes must match. Opened here from the 配件采购 screen's 打印.
    ''' </summary>
    <Fact>
    Public Sub ConditionKeepsTheRowsMatchingEveryFilledBox()
        Ui.Run(Sub()
                   ' The doubled quote in the SQL literal stores the name as O'Neil 汽配.
                   Data().InsertRecords("insert into 采购记录 (单号,供应商编号,供应商名称,导购员) values ('A1','V1','O''Neil 汽配','王五')")
                   Data().InsertRecords("insert into 采购记录 (单号,供应商编号,供应商名称,导购员) values ('B2','V2','李氏','赵六')")
                   Access.BuyMessage.Dispose()
                   Access.BuyMessage = New Buy
                   Access.BuyMessage.Show()
                   Ui.Pump()
                   Dim Print As Action = Sub() Access.BuyMessage.打印PToolStripMenuItem.PerformClick()
                   ' With no boxes filled, both rows are kept.
                   Assert.Equal({"A1", "B2"}, Report(Print))
                   ' A single quote in the typed text still matches the stored name.
                   Assert.Equal({"A1"}, Report(Print, "ProviderName", "O'Neil"))
                   ' 赵 matches B2's 导购员 and "2" is found in V2, so both filled boxes keep only B2.
                   Assert.Equal({"B2"}, Report(Print, "CmbBuyMan", "赵", "ProviderID", "2"))
                   ' 王 matches only A1 and V2 matches only B2, so no row satisfies both boxes.
                   Assert.Empty(Report(Print, "CmbBuyMan", "王", "ProviderID", "V2"))
                   ' An order number found in no row yields an empty report.
                   Assert.Empty(Report(Print, "OrderID", "ZZ"))
               End Sub)
    End Sub
End Class
