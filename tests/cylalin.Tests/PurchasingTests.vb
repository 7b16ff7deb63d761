Imports cylalin

Public Class PurchasingTests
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
        Dim Data As New Wuming.Operation(Access.Connection.Connect)
        Data.InsertRecords("insert into 配件材料 (编号,名称,进价,售价) values ('P1','刹车片',12,20)")
        Data.InsertRecords("insert into 配件材料 (编号,名称,进价,售价) values ('P2','机油',30,45)")
        Data.InsertRecords("insert into 供应商信息 (供应商编号,供应商名称) values ('S1','华东汽配')")
        Data.InsertRecords("insert into 员工档案 (姓名) values ('张三')")
        Return Data
    End Function

    Private Shared Function Rows(ByVal Data As Wuming.Operation, ByVal Sql As String) As String
        Return String.Join(";", Data.GetDataTable(Sql).Rows.Cast(Of DataRow).Select(Function(Row) String.Join(",", Row.ItemArray)))
    End Function

    ''' <summary>
    ''' Answers a selection dialog: once its timer has filled the list, types the quantity when
    ''' given, picks row Index and presses its select button.
    ''' </summary>
    Private Shared Function Choose(ByVal Index As Integer, Optional ByVal Quantity As String = Nothing) As Action(Of Form)
        Return Sub(Shown)
                   Ui.Pump()
                   If Quantity IsNot Nothing Then Shown.Controls.Find("MaterialNum", True)(0).Text = Quantity
                   Ui.Pick(Shown.Controls.Find("ListView1", True)(0), Index)
                   CType(Shown.Controls.Find("ButSelect", True)(0), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Answers a find or print-condition dialog: sets one of its boxes and presses its button.
    ''' </summary>
    Private Shared Function Search(ByVal Box As String, ByVal Text As String) As Action(Of Form)
        Return Sub(Shown)
                   Shown.Controls.Find(Box, True)(0).Text = Text
                   CType(Shown.Controls.Find("Button2", True)(0), Button).PerformClick()
                   If Not Shown.IsDisposed Then Shown.Close()
               End Sub
    End Function

    ''' <summary>
    ''' The rows that the newest open print window of type T shows.
    ''' </summary>
    Private Shared Function Printed(Of T As Form)() As Integer
        Ui.Pump()
        Dim Report As T = Application.OpenForms.OfType(Of T).Last()
        Return CType(Report.Controls.Find("CrystalReportViewer1", True)(0), CrystalDecisions.Windows.Forms.CrystalReportViewer).Grid.Rows.Count
    End Function

    Private Shared Sub OpenBuy()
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
                                                        Edit.CmbProviderID.SelectedIndex = 1
                                                        Edit.Browse.PerformClick()
                                                        Edit.Browse.PerformClick()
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
                   Assert.Equal({"采购  添加／修改", "供应商选择", "采购材料选择", "采购材料选择", "添加采购记录成功！"}, Messages)
                   Dim Number As String = Access.BuyMessage.ListView1.Items(0).Text
                   Assert.StartsWith("B-", Number)
                   Assert.Equal(Number & ",S1,华东汽配,张三,96,0", String.Join(",", Data.GetDataTable("select 单号,供应商编号,供应商名称,导购员,总额,已付 from 采购记录").Rows(0).ItemArray))
                   Assert.Equal("P1,刹车片,3,12,36;P2,机油,2,30,60", Rows(Data, "select 配件编号,配件名称,数量,单价,总额 from 采购配件材料 where 单号='" & Number & "'"))
                   ' edit through the main toolbar, which the row's right click enables
                   Ui.Pick(Access.BuyMessage.ListView1, 0)
                   Assert.True(Main.ToolEdit.Enabled)
                   Messages = Ui.Answer(Sub() Main.ToolEdit.PerformClick(),
                                        Sub(Shown)
                                            Dim Edit As BuyEdit = Shown
                                            Assert.Equal(2, Edit.ListView1.Items.Count)
                                            Edit.AlreadyGet.Text = "50"
                                            Edit.Button2.PerformClick()
                                        End Sub)
                   Assert.Equal("修改采购信息成功！", Messages(1))
                   Assert.Equal("50", Data.GetUniqueValue("select 已付 from 采购记录"))
                   Assert.Equal("2", Data.GetUniqueValue("select count(*) from 采购配件材料"))
                   ' audit: it leaves the list of unaudited purchases; 显示所有 shows it
                   Ui.Pump()
                   Ui.Pick(Access.BuyMessage.ListView1, 0)
                   Messages = Ui.Answer(Sub() Access.BuyMessage.审核CToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Ui.Pump()
                   Assert.Equal("审核信息成功！", Messages(1))
                   Assert.Equal(0, Access.BuyMessage.ListView1.Items.Count)
                   Access.BuyMessage.显示所有AToolStripMenuItem.PerformClick()
                   Assert.Equal("已审", Access.BuyMessage.ListView1.Items(0).SubItems(7).Text)
                   Access.BuyMessage.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.Equal(0, Access.BuyMessage.ListView1.Items.Count)
                   ' find, then the menu's 采购单查找, then print through its condition dialog
                   Ui.Answer(Sub() Access.BuyMessage.查找FToolStripMenuItem.PerformClick(), Search("ProviderName", "华东"))
                   Assert.Equal(Number, Access.BuyMessage.ListView1.Items(0).Text)
                   Messages = Ui.Answer(Sub() Main.采购查找FToolStripMenuItem.PerformClick(), Search("OrderID", "nothing"))
                   Assert.Equal({"采购  查找"}, Messages)
                   Assert.Equal(0, Access.BuyMessage.ListView1.Items.Count)
                   Assert.Same(Main, Access.BuyMessage.MdiParent)
                   Ui.Answer(Sub() Access.BuyMessage.打印PToolStripMenuItem.PerformClick(), Search("ProviderID", "S1"))
                   Assert.Equal(1, Printed(Of PrintBuy)())
                   Ui.Answer(Sub() Access.BuyMessage.打印PToolStripMenuItem.PerformClick(), Search("ProviderID", "S2"))
                   Assert.Equal(0, Printed(Of PrintBuy)())
               End Sub)
    End Sub
End Class
