Imports cylalin

''' <summary>
''' The master-data jobs (JOBS.md 5-14), driven through the screens, their context-menu items and
''' their dialogs as a user drives them.
''' </summary>
Public Class MasterDataTests
    ''' <summary>
    ''' Each call builds a new Operation over Access.Connection.Connect, so every Db use is its own
    ''' object. The final table checks go through it rather than through a screen, so they test what
    ''' was saved, not only what a list shows.
    ''' </summary>
    Private Shared Function Db() As Wuming.Operation
        Return New Wuming.Operation(Access.Connection.Connect)
    End Function

    ''' <summary>
    ''' Reads one column of a ListView as strings in row order. Index 0 gives the item's own text,
    ''' since SubItems(0) holds it, and an Index past a row's last subitem throws. Example: rows 刹车片
    ''' and 机油 read at column 1 give {"刹车片","机油"}; an empty list gives an empty array.
    ''' </summary>
    Private Shared Function Column(ByVal List As ListView, ByVal Index As Integer) As String()
        Return List.Items.Cast(Of ListViewItem).Select(Function(Row) Row.SubItems(Index).Text).ToArray()
    End Function

    ''' <summary>
    ''' Adds two parts, checks the list order and the stored price, renames the second part through
    ''' 修改, prints, deletes the first, then checks both the list and the 配件材料 table. The price typed
    ''' as "12.50" is expected back as "12.5", so the checks compare the saved number rather than
    ''' the typed text.
    ''' </summary>
    <Fact>
    Public Sub MaterialAddEditDeleteAndPrint()
        Ui.Run(Sub()
                   ' The shared Access.MaterialInfo is disposed and replaced so the screen is
                   ' built and loaded anew here, whatever an earlier test left in that instance;
                   ' Screen then names the new one.
                   Access.MaterialInfo.Dispose()
                   Access.MaterialInfo = New Material
                   Access.MaterialInfo.Show()
                   Ui.Pump()
                   Dim Screen As Material = Access.MaterialInfo
                   Dim Messages As New List(Of String)
                   For Each Name As String In {"刹车片", "机油"}
                       ' Each pass adds one part through 添加: the handler fills the edit dialog and
                       ' presses Button2. The returned messages are kept so the add-success texts
                       ' can be counted after the loop.
                       Messages.AddRange(Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                                   Sub(Shown)
                                                       Dim Edit As MaterialEdit = Shown
                                                       Edit.MaterialName.Text = Name
                                                       Edit.InPrice.Text = "12.50"
                                                       Edit.Button2.PerformClick()
                                                   End Sub))
                       Ui.Pump()
                   Next
                   ' Both names are expected in add order without a 刷新 click, so this screen must
                   ' update its list itself after each save.
                   Assert.Equal({"刹车片", "机油"}, Column(Screen.ListView1, 1))
                   Assert.Equal("12.5", Screen.ListView1.Items(0).SubItems(4).Text)
                   ' Picking row 1 must copy that row into the screen's detail fields, which is
                   ' what the 机油 check reads.
                   Ui.Pick(Screen.ListView1, 1)
                   Assert.Equal("机油", Screen.MaterialName.Text)
                   ' The edit dialog must open filled from the picked row. Only the name changes,
                   ' so the final table check also proves the price stayed 12.5.
                   Messages.AddRange(Ui.Answer(Sub() Screen.修改EToolStripMenuItem.PerformClick(),
                                               Sub(Shown)
                                                   Dim Edit As MaterialEdit = Shown
                                                   Assert.Equal("机油", Edit.MaterialName.Text)
                                                   Edit.MaterialName.Text = "机油滤芯"
                                                   Edit.Button2.PerformClick()
                                               End Sub))
                   Ui.Pump()
                   Assert.Equal({"刹车片", "机油滤芯"}, Column(Screen.ListView1, 1))
                   Screen.打印PToolStripMenuItem.PerformClick()
                   ' With two rows listed, printing is expected to give 2 for PrintMaterial.
                   Assert.Equal(2, Ui.Printed(Of PrintMaterial)())
                   Ui.Pick(Screen.ListView1, 0)
                   ' Row 0 is 刹车片; its delete is confirmed with Yes, so only the renamed part may
                   ' remain in the list and in the table.
                   Messages.AddRange(Ui.Answer(Sub() Screen.删除DToolStripMenuItem.PerformClick(), AddressOf Ui.Yes))
                   Ui.Pump()
                   ' Two adds must yield exactly two add-success texts, one per save.
                   Assert.Equal(2, Messages.Where(Function(Text) Text = "添加配件材料信息成功！").Count())
                   Assert.Contains("修改配件材料信息成功！", Messages)
                   Assert.Equal({"机油滤芯"}, Column(Screen.ListView1, 1))
                   ' Joining name and price with '|' checks both saved fields of the remaining
                   ' part in one value, here 机油滤芯 and 12.5.
                   Assert.Equal("机油滤芯|12.5", Db.GetUniqueValue("select 名称 || '|' || 进价 from 配件材料"))
               End Sub)
    End Sub
    ''' <summary>
    ''' Same flow as the material test, but the Employee screen is created here rather than taken
    ''' from Access, and the names sit in column 0 instead of column 1.
    ''' </summary>
    <Fact>
    Public Sub EmployeeAddEditDeleteAndPrint()
        Ui.Run(Sub()
                   Dim Screen As New Employee
                   Screen.Show()
                   Ui.Pump()
                   Dim Messages As New List(Of String)
                   For Each Name As String In {"张三", "李四"}
                       Messages.AddRange(Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                                   Sub(Shown)
                                                       Dim Edit As EmployeeEdit = Shown
                                                       Edit.EmployeeName.Text = Name
                                                       Edit.Phone.Text = "0571-1234"
                                                       Edit.Button2.PerformClick()
                                                   End Sub))
                       Ui.Pump()
                   Next
                   Assert.Equal({"张三", "李四"}, Column(Screen.ListView1, 0))
                   Ui.Pick(Screen.ListView1, 1)
                   ' Both employees share the phone number, so this checks that picking copies the
                   ' row's phone into the detail box, not which row was picked.
                   Assert.Equal("0571-1234", Screen.Phone.Text)
                   Messages.AddRange(Ui.Answer(Sub() Screen.修改EToolStripMenuItem.PerformClick(),
                                               Sub(Shown)
                                                   Dim Edit As EmployeeEdit = Shown
                                                   ' Only the name changes in the edit; the phone must
                                                   ' survive, as the final 王五|0571-1234 check shows.
                                                   Edit.EmployeeName.Text = "王五"
                                                   Edit.Button2.PerformClick()
                                               End Sub))
                   Ui.Pump()
                   Assert.Equal({"张三", "王五"}, Column(Screen.ListView1, 0))
                   Screen.打印PToolStripMenuItem.PerformClick()
                   Assert.Equal(2, Ui.Printed(Of PrintEmployee)())
                   Ui.Pick(Screen.ListView1, 0)
                   Messages.AddRange(Ui.Answer(Sub() Screen.删除DToolStripMenuItem.PerformClick(), AddressOf Ui.Yes))
                   Ui.Pump()
                   Assert.Contains("修改员工档案成功！", Messages)
                   Assert.Equal({"王五"}, Column(Screen.ListView1, 0))
                   ' After deleting 张三, the single remaining row must be the renamed employee with
                   ' the original phone.
                   Assert.Equal("王五|0571-1234", Db.GetUniqueValue("select 姓名 || '|' || 电话 from 员工档案"))
               End Sub)
    End Sub

    <Fact>
    Public Sub GuestAddEditDeleteAndPrint()
        Ui.Run(Sub()
                   Access.GuestMessage.Dispose()
                   Access.GuestMessage = New guest
                   Access.GuestMessage.Show()
                   Ui.Pump()
                   Dim Screen As guest = Access.GuestMessage
                   ' Birthday captures the date picker's own text, so the later check compares
                   ' against the picker's display format instead of a fixed string.
                   Dim Messages As New List(Of String), Birthday As String = ""
                   For Each Name As String In {"甲公司", "乙公司"}
                       Messages.AddRange(Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                                   Sub(Shown)
                                                       Dim Edit As GuestEdit = Shown
                                                       Edit.GuestName.Text = Name
                                                       Edit.DTBrithday.Value = New Date(1990, 5, 3)
                                                       Birthday = Edit.DTBrithday.Text
                                                       Edit.Button2.PerformClick()
                                                   End Sub))
                   Next
                   ' Unlike the material and employee tests, this one clicks 刷新 before reading the
                   ' list, so the adds are not assumed to appear by themselves.
                   Screen.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.Equal({"甲公司", "乙公司"}, Column(Screen.ListView1, 1))
                   Ui.Pick(Screen.ListView1, 1)
                   Assert.Equal("乙公司", Screen.GuestName.Text)
                   ' After picking, the screen's picker must show the saved birthday in the same
                   ' text form captured when it was entered.
                   Assert.Equal(Birthday, Screen.DTBrithday.Text)
                   Messages.AddRange(Ui.Answer(Sub() Screen.修改EToolStripMenuItem.PerformClick(),
                                               Sub(Shown)
                                                   Dim Edit As GuestEdit = Shown
                                                   ' The edit dialog must load the saved birthday. Only
                                                   ' the date part is compared, since a picker's Value
                                                   ' can carry a time of day.
                                                   Assert.Equal(New Date(1990, 5, 3), Edit.DTBrithday.Value.Date)
                                                   Edit.GuestName.Text = "丙公司"
                                                   Edit.Button2.PerformClick()
                                               End Sub))
                   Screen.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.Equal({"甲公司", "丙公司"}, Column(Screen.ListView1, 1))
                   Screen.打印PToolStripMenuItem.PerformClick()
                   Assert.Equal(2, Ui.Printed(Of PrintGuest)())
                   Ui.Pick(Screen.ListView1, 0)
                   Messages.AddRange(Ui.Answer(Sub() Screen.删除DToolStripMenuItem.PerformClick(), AddressOf Ui.Yes))
                   Ui.Pump()
                   Assert.Contains("修改客户信息成功！", Messages)
                   Assert.Equal({"丙公司"}, Column(Screen.ListView1, 1))
                   ' Exactly one 丙公司 row must exist, so the rename updated the row rather than
                   ' adding a new one, and the delete removed 甲公司.
                   Assert.Equal("1", Db.GetUniqueValue("select count(*) from 客户信息 where 客户名称='丙公司'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub MemberAddEditDeleteAndPrint()
        Ui.Run(Sub()
                   Access.MemberMessage.Dispose()
                   Access.MemberMessage = New MemberCard
                   Access.MemberMessage.Show()
                   Ui.Pump()
                   Dim Screen As MemberCard = Access.MemberMessage
                   ' The member type is inserted before the first edit dialog opens, so its
                   ' card-type box has an entry at index 0. Setting SelectedIndex to 0 on an empty
                   ' ComboBox would throw. The row picked at the end shows this entry as 金卡.
                   Db.InsertRecords("insert into 会员类型 (名称) values ('金卡')")
                   Dim Messages As New List(Of String)
                   For Each Name As String In {"赵一", "钱二"}
                       Messages.AddRange(Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                                   Sub(Shown)
                                                       Dim Edit As MemberEdit = Shown
                                                       Edit.GuestName.Text = Name
                                                       ' A leap day is used so the issue date has to
                                                       ' survive the save and reload unchanged in both the
                                                       ' screen and the edit dialog.
                                                       Edit.DTIssueCard.Value = New Date(2020, 2, 29)
                                                       Edit.Discount.Text = "0.80"
                                                       Edit.CmbCardType.SelectedIndex = 0
                                                       Edit.Button2.PerformClick()
                                                   End Sub))
                   Next
                   Screen.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.Equal({"赵一", "钱二"}, Column(Screen.ListView1, 2))
                   ' The discount typed as "0.80" must come back as "0.8", the same numeric
                   ' round-trip as the material price.
                   Assert.Equal("0.8", Screen.ListView1.Items(0).SubItems(5).Text)
                   Ui.Pick(Screen.ListView1, 1)
                   Assert.Equal("钱二,金卡", Screen.GuestName.Text & "," & Screen.CmbCardType.Text)
                   Assert.Equal(New Date(2020, 2, 29), Screen.DTIssueCard.Value.Date)
                   Messages.AddRange(Ui.Answer(Sub() Screen.修改EToolStripMenuItem.PerformClick(),
                                               Sub(Shown)
                                                   Dim Edit As MemberEdit = Shown
                                                   Assert.Equal(New Date(2020, 2, 29), Edit.DTIssueCard.Value.Date)
                                                   ' The edit moves the issue date to today and the
                                                   ' discount to 0.9 for the picked member only.
                                                   Edit.DTIssueCard.Value = Date.Today
                                                   Edit.Discount.Text = "0.9"
                                                   Edit.Button2.PerformClick()
                                               End Sub))
                   Screen.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   ' After refresh, column 5 must read 0.8 for the untouched first member and 0.9
                   ' for the edited one, which proves the edit changed only the picked row.
                   Assert.Equal({"0.8", "0.9"}, Column(Screen.ListView1, 5))
                   Screen.打印PToolStripMenuItem.PerformClick()
                   Assert.Equal(2, Ui.Printed(Of PrintMember)())
                   Ui.Pick(Screen.ListView1, 0)
                   Messages.AddRange(Ui.Answer(Sub() Screen.删除DToolStripMenuItem.PerformClick(), AddressOf Ui.Yes))
                   Ui.Pump()
                   Assert.Contains("修改会员信息成功！", Messages)
                   Assert.Equal({"钱二"}, Column(Screen.ListView1, 2))
                   ' Only 钱二 remains, with the edited discount and the card type chosen at index
                   ' 0.
                   Assert.Equal("0.9|金卡", Db.GetUniqueValue("select 折扣 || '|' || 卡类型 from 会员信息"))
                   ' a card can be issued today, past the end of 2020
                   Ui.Pick(Screen.ListView1, 0)
                   ' Row 0 is now the only member, 钱二; re-picking it must load the date that the
                   ' edit saved.
                   Assert.Equal(Date.Today, Screen.DTIssueCard.Value.Date)
               End Sub)
    End Sub

    <Fact>
    Public Sub ProviderAddEditDeleteAndPrint()
        Ui.Run(Sub()
                   Access.ProviderMessage.Dispose()
                   Access.ProviderMessage = New Provider
                   Access.ProviderMessage.Show()
                   Ui.Pump()
                   Dim Screen As Provider = Access.ProviderMessage
                   ' The supplier type is seeded before the edit dialogs open, so CmbProviderType
                   ' has an entry at index 0; its name then appears in the final row check.
                   Db.InsertRecords("insert into 供应商类型 (名称) values ('批发')")
                   Dim Messages As New List(Of String)
                   For Each Name As String In {"东风配件", "南方汽配"}
                       Messages.AddRange(Ui.Answer(Sub() Screen.添加AToolStripMenuItem.PerformClick(),
                                                   Sub(Shown)
                                                       Dim Edit As ProviderEdit = Shown
                                                       Edit.ProviderName.Text = Name
                                                       ' Both suppliers get fax 88. The rename leaves it
                                                       ' alone, so it must still be 88 at the end.
                                                       Edit.Fax.Text = "88"
                                                       Edit.CmbProviderType.SelectedIndex = 0
                                                       Edit.Button2.PerformClick()
                                                   End Sub))
                   Next
                   Screen.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.Equal({"东风配件", "南方汽配"}, Column(Screen.ListView1, 1))
                   Ui.Pick(Screen.ListView1, 1)
                   Assert.Equal("南方汽配", Screen.ProviderName.Text)
                   Messages.AddRange(Ui.Answer(Sub() Screen.修改EToolStripMenuItem.PerformClick(),
                                               Sub(Shown)
                                                   Dim Edit As ProviderEdit = Shown
                                                   Edit.ProviderName.Text = "北方汽配"
                                                   Edit.Button2.PerformClick()
                                               End Sub))
                   Screen.刷新RToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.Equal({"东风配件", "北方汽配"}, Column(Screen.ListView1, 1))
                   Screen.打印PToolStripMenuItem.PerformClick()
                   Assert.Equal(2, Ui.Printed(Of PrintProvider)())
                   Ui.Pick(Screen.ListView1, 0)
                   Messages.AddRange(Ui.Answer(Sub() Screen.删除DToolStripMenuItem.PerformClick(), AddressOf Ui.Yes))
                   Ui.Pump()
                   Assert.Contains("修改供应商信息成功！", Messages)
                   Assert.Equal({"北方汽配"}, Column(Screen.ListView1, 1))
                   ' The one remaining row must carry the new name, the fax and the type chosen at
                   ' index 0, joined with '|'.
                   Assert.Equal("北方汽配|88|批发", Db.GetUniqueValue("select 供应商名称 || '|' || 传真 || '|' || 供应商类型 from 供应商信息"))
               End Sub)
    End Sub
    ''' <summary>
    ''' Drives a category screen, opened modal as its menu item opens it: adds two names, is
    ''' refused a duplicate and an empty name, renames the second, deletes the first. Returns the
    ''' messages; Lists gets the list after the adds and at the end.
    ''' </summary>
    Private Shared Function DriveCategories(ByVal Screen As Form, ByVal Lists As List(Of String())) As List(Of String)
        ' The screens' parts, Friend in some and Public in others, are reached by name.
        Dim Part = Function(Owner As Form, Name As String) Owner.GetType().GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(Owner)
        ' Part returns Object, so PerformClick and Text here bind late, at run time. A name that
        ' matches no property makes GetProperty return Nothing, and the call then fails with a
        ' NullReferenceException.
        Dim Click = Sub(Name As String) Part(Screen, Name).PerformClick()
        ' For a given name, Save builds a handler for an edit dialog: put the name in TypeName and
        ' press Button2. It is used for the adds, the rename, and twice inside Refused.
        Dim Save = Function(Name As String) As Action(Of Form)
                       Return Sub(Edit As Form)
                                  Part(Edit, "TypeName").Text = Name
                                  Part(Edit, "Button2").PerformClick()
                              End Sub
                   End Function
        ' Refused answers the third 添加. The same dialog first gets the duplicate 甲 and then a
        ' blank " ", and is then closed by hand, so each refused save must leave the dialog open.
        ' Each refusal's message is taken by one of the two Ok handlers that follow Refused.
        Dim Refused As Action(Of Form) = Sub(Edit As Form)
                                             Save("甲")(Edit)
                                             Save(" ")(Edit)
                                             Edit.Close()
                                         End Sub
        ' Drive runs while the screen is shown modal. Any exception is caught and held in Failure
        ' so that Shown.Close() still runs and ShowDialog can return; it is thrown after Answer
        ' returns.
        Dim Failure As Exception = Nothing
        Dim Drive As Action(Of Form) = Sub(Shown)
                                           Try
                                               Ui.Pump()
                                               ' Three adds: 甲, 乙, then the one that Refused turns
                                               ' away.
                                               For i As Integer = 1 To 3
                                                   Click("添加AToolStripMenuItem")
                                               Next
                                               Click("刷新RToolStripMenuItem")
                                               Ui.Pump()
                                               Lists.Add(Column(Part(Screen, "ListView1"), 0))
                                               ' Row 1 is 乙, which the next edit dialog renames
                                               ' through Save("丙").
                                               Ui.Pick(Part(Screen, "ListView1"), 1)
                                               Click("修改EToolStripMenuItem")
                                               Ui.Pump()
                                               ' Row 0 is 甲. Its delete is confirmed by the final
                                               ' Yes handler, and the refresh that follows must
                                               ' leave only 丙.
                                               Ui.Pick(Part(Screen, "ListView1"), 0)
                                               Click("删除DToolStripMenuItem")
                                               Click("刷新RToolStripMenuItem")
                                               Ui.Pump()
                                               Lists.Add(Column(Part(Screen, "ListView1"), 0))
                                           Catch ex As Exception
                                               Failure = ex
                                           End Try
                                           Shown.Close()
                                       End Sub
        ' The handlers follow the order the windows come up: the screen itself (Drive), the first
        ' add and its message, the second add and its message, the refused add and its two
        ' messages, the rename and its message, then the delete confirmation. AssertCategories
        ' reads the returned list by these same positions.
        DriveCategories = Ui.Answer(Sub() Screen.ShowDialog(), Drive, Save("甲"), AddressOf Ui.Ok, Save("乙"), AddressOf Ui.Ok,
                         Refused, AddressOf Ui.Ok, AddressOf Ui.Ok, Save("丙"), AddressOf Ui.Ok, AddressOf Ui.Yes)
        ' The failure from inside the modal screen is raised here, after the screen has closed, so
        ' a broken step fails the test instead of leaving the screen open.
        If Failure IsNot Nothing Then Throw Failure
    End Function

    ''' <summary>
    ''' Reads DriveCategories' messages by position: entry 2 is the first add's success, entries 6
    ''' and 7 are the duplicate and empty-name refusals, and entry 9 is the rename's success.
    ''' group_concat joins all the names left in Table, so any row besides 丙 would show up in the
    ''' value.
    ''' </summary>
    Private Shared Sub AssertCategories(ByVal Messages As List(Of String), ByVal Lists As List(Of String()), ByVal Table As String, ByVal Saved As String)
        Assert.Equal({"甲", "乙"}, Lists(0))
        Assert.Equal({"丙"}, Lists(1))
        Assert.Equal({"名称已经存在，请重新输入！", "名称不能为空！"}, Messages.Skip(6).Take(2))
        Assert.Equal({"添加" & Saved & "信息成功！", "修改" & Saved & "信息成功！"}, {Messages(2), Messages(9)})
        Assert.Equal("丙", Db.GetUniqueValue("select group_concat(名称) from " & Table))
    End Sub

    <Fact>
    Public Sub CarTypeAddEditDelete()
        Ui.Run(Sub()
                   Access.CarTypeMessage.Dispose()
                   ' CarType goes through Access's shared instance, which is replaced first. It is
                   ' not shown here because DriveCategories opens it with ShowDialog.
                   Access.CarTypeMessage = New CarType
                   Dim Lists As New List(Of String())
                   AssertCategories(DriveCategories(Access.CarTypeMessage, Lists), Lists, "车型", "车型")
               End Sub)
    End Sub

    <Fact>
    Public Sub GuestTypeAddEditDelete()
        Ui.Run(Sub()
                   Dim Lists As New List(Of String())
                   ' GuestTypeList and MemberType are built on the spot rather than taken from
                   ' Access. They go through the same drive and the same position-based checks.
                   AssertCategories(DriveCategories(New GuestTypeList, Lists), Lists, "客户类型", "客户类型")
               End Sub)
    End Sub

    <Fact>
    Public Sub MemberTypeAddEditDelete()
        Ui.Run(Sub()
                   Dim Lists As New List(Of String())
                   AssertCategories(DriveCategories(New MemberType, Lists), Lists, "会员类型", "会员类型")
               End Sub)
    End Sub

    <Fact>
    Public Sub ProviderTypeAddEditDelete()
        Ui.Run(Sub()
                   Access.ProviderTypeMessage.Dispose()
                   ' The shared ProviderType instance is replaced so it starts fresh before
                   ' DriveCategories shows it modal.
                   Access.ProviderTypeMessage = New ProviderType
                   Dim Lists As New List(Of String())
                   AssertCategories(DriveCategories(Access.ProviderTypeMessage, Lists), Lists, "供应商类型", "供应商类型")
               End Sub)
    End Sub
    ''' <summary>
    ''' 辅助管理's finds open their screen as MainFrm's handlers do, then click its 查找; the search
    ''' the user makes there filters the screen's list.
    ''' </summary>
    <Fact>
    Public Sub FindsOpenTheirScreenAndFilterIt()
        ' Each of four tables gets one 东风 row and one 南方 row, with keys prefixed F-, G-, M- and
        ' P-, so every find below has exactly one matching row and one that must be filtered out.
        Ui.Run(Sub()
                   For Each Name As String In {"东风", "南方"}
                       Db.InsertRecords("insert into 配件材料 (编号,名称) values ('F-" & Name & "','" & Name & "刹车片')")
                       Db.InsertRecords("insert into 客户信息 (客户编号,客户名称) values ('G-" & Name & "','" & Name & "车行')")
                       Db.InsertRecords("insert into 会员信息 (卡号,客户名称) values ('M-" & Name & "','" & Name & "车行')")
                       Db.InsertRecords("insert into 供应商信息 (供应商编号,供应商名称,电话) values ('P-" & Name & "','" & Name & "汽配','0571')")
                   Next
                   ' Search wraps a fill step with a Pump before it and a Close of the find dialog
                   ' after it.
                   Dim Search = Function(Fill As Action(Of Form)) As Action(Of Form)
                                    Return Sub(Shown)
                                               Ui.Pump()
                                               Fill(Shown)
                                               Shown.Close()
                                           End Sub
                                End Function
                   Access.MaterialInfo.Dispose()
                   Access.MaterialInfo = New Material
                   Access.MaterialInfo.Show()
                   ' Each fill lambda takes a specific find type where Action(Of Form) is
                   ' expected, so the Form is cast at run time; a dialog of another type would
                   ' raise InvalidCastException.
                   Ui.Answer(Sub() Access.MaterialInfo.查找FToolStripMenuItem.PerformClick(),
                             Search(Sub(Find As MaterialFind)
                                        Find.MaterialName.Text = "南方"
                                        Find.Button2.PerformClick()
                                    End Sub))
                   ' Only 南方刹车片 matches, and column 0 holds the part code, so exactly F-南方 must
                   ' remain.
                   Assert.Equal({"F-南方"}, Column(Access.MaterialInfo.ListView1, 0))
                   Access.GuestMessage.Dispose()
                   Access.GuestMessage = New guest
                   Access.GuestMessage.Show()
                   Ui.Answer(Sub() Access.GuestMessage.查找FToolStripMenuItem.PerformClick(),
                             Search(Sub(Find As GuestFind)
                                        ' G- matches both guests and 东风 matches only one, so a
                                        ' single G-东风 result shows the two boxes are combined.
                                        Find.GuestID.Text = "G-"
                                        Find.GuestName.Text = "东风"
                                        Find.Button2.PerformClick()
                                    End Sub))
                   Assert.Equal({"G-东风"}, Column(Access.GuestMessage.ListView1, 0))
                   Access.MemberMessage.Dispose()
                   Access.MemberMessage = New MemberCard
                   Access.MemberMessage.Show()
                   Ui.Answer(Sub() Access.MemberMessage.查找FToolStripMenuItem.PerformClick(),
                             Search(Sub(Find As MemberFind)
                                        ' As with guests, the M- prefix matches both cards and the
                                        ' name narrows the result to M-南方.
                                        Find.MemberID.Text = "M-"
                                        Find.GuestName.Text = "南方"
                                        Find.Button2.PerformClick()
                                    End Sub))
                   Assert.Equal({"M-南方"}, Column(Access.MemberMessage.ListView1, 0))
                   Access.ProviderMessage.Dispose()
                   Access.ProviderMessage = New Provider
                   Access.ProviderMessage.Show()
                   Ui.Answer(Sub() Access.ProviderMessage.查找FToolStripMenuItem.PerformClick(),
                             Search(Sub(Find As ProviderFind)
                                        Find.ProviderName.Text = "东风"
                                        Find.Button2.PerformClick()
                                    End Sub))
                   ' The name 东风 alone must leave only supplier P-东风.
                   Assert.Equal({"P-东风"}, Column(Access.ProviderMessage.ListView1, 0))
                   ' a phone number keeps its leading zero
                   Assert.Equal({"0571"}, Column(Access.ProviderMessage.ListView1, 4))
               End Sub)
    End Sub
End Class
