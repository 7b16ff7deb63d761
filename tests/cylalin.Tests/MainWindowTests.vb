Imports cylalin

''' <summary>
''' Each test compares the strings that Ui.Answer collects, meaning message texts and dialog titles,
''' with the list it expects, in the order given.
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' The program's own startup makes MainFrm the main window. Showing it adds the background
    ''' child and shows the side panels' expiry notice; from July to December the trial check then
    ''' ends the session, as written.
    ''' </summary>
    <Fact>
    Public Sub StartShowsMainFrmWithItsBackgroundAndPanels()
        Ui.Run(Sub()
                   ' The generated My application object keeps its startup members non-public, so
                   ' they are reached by reflection.
                   Dim Startup As Object = cylalin.My.MyProject.Application
                   Dim Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   ' OnCreateMainForm sets MainForm, which is read back next, so the window under
                   ' test is the one the program itself starts with.
                   Startup.GetType().GetMethod("OnCreateMainForm", Flags).Invoke(Startup, Nothing)
                   Dim Main As MainFrm = Startup.GetType().GetProperty("MainForm", Flags).GetValue(Startup)
                   Dim Messages As List(Of String) = Ui.Answer(Sub()
                                                                   Try
                                                                       ' Show may dispose the window while it runs; the
                                                                       ' caught ObjectDisposedException is that end of
                                                                       ' session, not a failure.
                                                                       Main.Show()
                                                                   Catch Ended As ObjectDisposedException
                                                                   End Try
                                                               End Sub)
                   Assert.Same(Main, Main.BackPic.MdiParent)
                   ' A distinct count of 4 shows that the four side panels are separate objects,
                   ' not one panel reused.
                   Assert.Equal(4, {Main.Tools1, Main.Tools2, Main.Tools3, Main.Tools4}.Distinct().Count())
                   Assert.Contains("由于软件过期，请注册！", Messages)
                   ' Month > 6 means July to December: in March both checks expect False, while in
                   ' September the trial message appears and the window is disposed.
                   Assert.Equal(Now.Month > 6, Messages.Contains("试用版过期!"))
                   Assert.Equal(Now.Month > 6, Main.IsDisposed)
               End Sub)
    End Sub

    ''' <summary>
    ''' Opens the parts screen as its menu item does, behind the trial check.
    ''' </summary>
    Private Function OpenParts() As MainFrm
        ' My.Forms returns the default MainFrm instance and creates a new one when none exists or
        ' the last one was disposed.
        Dim Main As MainFrm = cylalin.My.MyProject.Forms.MainFrm
        ' The shared screen may be disposed or already filled by an earlier test, so a fresh
        ' Material replaces it before it is shown.
        Access.MaterialInfo.Dispose()
        Access.MaterialInfo = New Material
        Access.MaterialInfo.Show()
        ' Pumping lets the screen's load work finish before the caller reads the toolbar.
        Ui.Pump()
        Return Main
    End Function

    Private Function Buttons(ByVal Main As MainFrm) As Boolean()
        ' The order is Add, Edit, Delete, Find, Print, and every expected array in these tests
        ' follows it.
        Return {Main.ToolAdd.Enabled, Main.ToolEdit.Enabled, Main.ToolDel.Enabled, Main.ToolFind.Enabled, Main.ToolPrint.Enabled}
    End Function

    ''' <summary>
    ''' Answers a file dialog as a user does: types the file's name and presses Save or Open.
    ''' </summary>
    Private Function Choose(ByVal File As String) As Action(Of Form)
        Return Sub(Shown)
                   ' This finds the editable file-name box, which must be exactly a ComboBox, not
                   ' a subclass, with the DropDown style.
                   Shown.Controls.OfType(Of ComboBox).First(Function(Box) Box.GetType() Is GetType(ComboBox) AndAlso Box.DropDownStyle = ComboBoxStyle.DropDown).Text = File
                   ' AcceptButton is the dialog's Save or Open button, so clicking it commits the
                   ' typed name.
                   CType(Shown.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' This walks one part through add, select, edit, find, print and delete using only the main
    ''' toolbar, then opens the surplus screen.
    ''' </summary>
    <Fact>
    Public Sub ToolbarActsOnTheOpenScreen()
        Ui.Run(Sub()
                   Dim Main As MainFrm = OpenParts()
                   ' Add opens MaterialEdit, and the handler fills only the name and saves, so
                   ' Messages(0) is the edit dialog's title and Messages(1) is the success text.
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Main.ToolAdd.PerformClick(),
                                                               Sub(Shown)
                                                                   CType(Shown, MaterialEdit).MaterialName.Text = "刹车片"
                                                                   CType(Shown, MaterialEdit).Button2.PerformClick()
                                                               End Sub)
                   Ui.Pump()
                   Assert.Equal("添加配件材料信息成功！", Messages(1))
                   ' Selecting the new row turns on Edit and Delete; before that, only Add, Find
                   ' and Print are on.
                   Ui.Pick(Access.MaterialInfo.ListView1, 0)
                   Assert.Equal({True, True, True, True, True}, Buttons(Main))
                   Messages = Ui.Answer(Sub() Main.ToolEdit.PerformClick())
                   ' Edit and Find each open one dialog, and their titles show that both act on
                   ' the parts screen.
                   Messages.AddRange(Ui.Answer(Sub() Main.ToolFind.PerformClick()))
                   Assert.Equal({"配件添加/修改", "配件  查找"}, Messages)
                   Main.ToolPrint.PerformClick()
                   Ui.Pump()
                   ' The grid has one row, the single part added above; AllowUserToAddRows is
                   ' False, so no blank row is counted.
                   Assert.Equal(1, Access.MaterialPrint.CrystalReportViewer1.Grid.Rows.Count)
                   ' Ui.Yes confirms the delete prompt, and the count of 0 shows the row left the
                   ' table, not just the list.
                   Ui.Answer(Sub() Main.ToolDel.PerformClick(), AddressOf Ui.Yes)
                   Assert.Equal("0", New Wuming.Operation(Access.Connection.Connect).GetUniqueValue("select count(*) from 配件材料"))
                   Main.ToolSurplus.PerformClick()
                   ' ToolSurplus shows the shared InWaMaterial screen as a child of the main
                   ' window.
                   Assert.Same(Main, Access.InWaCount.MdiParent)
               End Sub)
    End Sub

    ''' <summary>
    ''' Each screen enables the buttons it serves; closing it clears them. Timer1 copies the
    ''' buttons to the side-panel links.
    ''' </summary>
    <Fact>
    Public Sub ScreensSetTheButtonsAndTimerCopiesThemToTheLinks()
        Ui.Run(Sub()
                   Dim Main As MainFrm = OpenParts()
                   ' Links 1 to 4 of Tools1 and link 4 of Tools2 pair in order with Add, Edit,
                   ' Delete, Find and Print.
                   Dim Links As Func(Of Boolean()) = Function() {Main.Tools1.Link(1), Main.Tools1.Link(2), Main.Tools1.Link(3), Main.Tools1.Link(4), Main.Tools2.Link(4)}
                   Assert.Equal({True, False, False, True, True}, Buttons(Main))
                   ' Waiting 700 ms gives Timer1 time to tick, so the links catch up with the
                   ' buttons.
                   Ui.Pump(700)
                   Assert.Equal(Buttons(Main), Links())
                   Access.MaterialInfo.Close()
                   Assert.Null(Main.ToolMenuAdd)
                   Ui.Pump(700)
                   ' After the next tick every link is off, matching the buttons that closing the
                   ' screen cleared.
                   Assert.Equal({False, False, False, False, False}, Links())
               End Sub)
    End Sub

    ''' <summary>
    ''' The side-panel links reach the toolbar's actions, the help and support entries, and screens
    ''' that open as MDI children.
    ''' </summary>
    <Fact>
    Public Sub SidePanelLinksActLikeTheToolbarAndOpenTheirScreens()
        Ui.Run(Sub()
                   Dim Main As MainFrm = OpenParts()
                   ' Tools1 links 1 and 4 match Edit and Find, and Tools3 links 2 to 4 give the
                   ' 使用流程 dialog and two notices, which makes five strings in click order.
                   Dim Messages As List(Of String) = Ui.Answer(Sub()
                                                                   LordaniaTests.Click(Main.Tools1, 1)
                                                                   LordaniaTests.Click(Main.Tools1, 4)
                                                                   LordaniaTests.Click(Main.Tools3, 2)
                                                                   LordaniaTests.Click(Main.Tools3, 3)
                                                                   LordaniaTests.Click(Main.Tools3, 4)
                                                               End Sub)
                   Assert.Equal({"配件添加/修改", "配件  查找", "使用流程", "由于您还没有注册正版软件，所以现在不提供技术支持！", "请与智达软件公司联系！"}, Messages)
                   ' Tools2 link 4 prints, which shows the shared MaterialPrint screen.
                   LordaniaTests.Click(Main.Tools2, 4)
                   Ui.Pump()
                   Assert.True(Access.MaterialPrint.Visible)
                   Dim Before As SaleOrder = Access.SaleOrderMessage
                   ' Tools2 link 3 disposes the current SaleOrder screen and puts a new one,
                   ' parented to the main window, into Access.SaleOrderMessage, so the reference
                   ' held in Before goes stale.
                   LordaniaTests.Click(Main.Tools2, 3)
                   Assert.True(Before.IsDisposed)
                   Assert.Same(Main, Access.SaleOrderMessage.MdiParent)
               End Sub)
    End Sub

    ''' <summary>
    ''' Tools4 link 1 copies the database to the chosen file; link 2 copies a chosen file over it
    ''' and closes the window.
    ''' </summary>
    <Fact>
    Public Sub BackupAndRestoreCopyTheDatabase()
        Ui.Run(Sub()
                   Dim Main As MainFrm = cylalin.My.MyProject.Forms.MainFrm
                   Dim Data As New Wuming.Operation(Access.Connection.Connect)
                   ' A fresh random folder under the temp path keeps this run's backup apart from
                   ' earlier runs, and it is removed at the end.
                   Dim Backup As String = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName, "backup.wzj")
                   ' Mono's file dialog opens in the folder it last showed, which it keeps in ~/.mono; one
                   ' that is gone (an earlier run's folder) leaves it unable to save, so it starts here.
                   Type.GetType("System.Windows.Forms.MWFConfig, System.Windows.Forms").GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", Environment.CurrentDirectory})
                   ' A known row is added so that a restored file can be told apart from an
                   ' unchanged one.
                   Data.InsertRecords("insert into 员工档案 (姓名) values ('王五')")
                   Dim Messages As List(Of String) = Ui.Answer(Sub() LordaniaTests.Click(Main.Tools4, 1), Choose(Backup))
                   Assert.Equal({"数据库备份", "备份成功！"}, Messages)
                   ' The backup must match the live database byte for byte.
                   Assert.Equal(IO.File.ReadAllBytes(Ui.Database), IO.File.ReadAllBytes(Backup))
                   ' The row is deleted after the backup, so only a real restore can bring 王五
                   ' back.
                   Data.DeleteRecords("delete from 员工档案")
                   Messages = Ui.Answer(Sub() LordaniaTests.Click(Main.Tools4, 2), Choose(Backup))
                   Assert.Equal({"数据库恢复", "恢复成功，程序将自动关闭，请重新打开以自动刷新数据库！"}, Messages)
                   Assert.True(Main.IsDisposed)
                   ' Connect reopens the shared connection if it is closed, so this reads the
                   ' restored file, and 王五 shows that the backup's contents came back.
                   Assert.Equal("王五", New Wuming.Operation(Access.Connection.Connect).GetUniqueValue("select 姓名 from 员工档案"))
                   IO.Directory.Delete(IO.Path.GetDirectoryName(Backup), True)
               End Sub)
    End Sub

    ''' <summary>
    ''' Tools4 link 4 closes the window only when the user says yes; 退出 closes it straight away.
    ''' </summary>
    <Fact>
    Public Sub ExitAsksThenClosesAndTheMenuItemCloses()
        Ui.Run(Sub()
                   Dim Main As MainFrm = cylalin.My.MyProject.Forms.MainFrm
                   ' Answering No leaves the window open.
                   Ui.Answer(Sub() LordaniaTests.Click(Main.Tools4, 4), Sub(Shown) Ui.Press(Shown, DialogResult.No))
                   Assert.False(Main.IsDisposed)
                   ' Answering Yes to the single prompt disposes the window.
                   Assert.Equal({"是否要退出？"}, Ui.Answer(Sub() LordaniaTests.Click(Main.Tools4, 4), AddressOf Ui.Yes))
                   Assert.True(Main.IsDisposed)
                   ' Because the last MainFrm is disposed, My.Forms hands back a new one for the
                   ' menu-item check.
                   Main = cylalin.My.MyProject.Forms.MainFrm
                   Main.退出EToolStripMenuItem.PerformClick()
                   Assert.True(Main.IsDisposed)
               End Sub)
    End Sub

    ''' <summary>
    ''' The labels are read while AboutBox1 is shown, before its OK button closes it.
    ''' </summary>
    <Fact>
    Public Sub AboutShowsAboutBox1()
        Ui.Run(Sub()
                   Dim Shown As New List(Of String)
                   Dim Messages As List(Of String) = Ui.Answer(Sub() cylalin.My.MyProject.Forms.MainFrm.关于AToolStripMenuItem.PerformClick(),
                                                               Sub(About)
                                                                   Shown.Add(CType(About, AboutBox1).LabelProductName.Text)
                                                                   Shown.Add(CType(About, AboutBox1).LabelVersion.Text)
                                                                   CType(About, AboutBox1).OKButton.PerformClick()
                                                               End Sub)
                   ' The only message collected is the dialog's title, 关于 followed by the product
                   ' name, which is cylalin here.
                   Assert.Equal({"关于 cylalin"}, Messages)
                   ' The version label is compared with the version of the assembly that holds
                   ' AboutBox1, the same assembly My.Application.Info describes.
                   Assert.Equal({"cylalin", "版本 " & GetType(AboutBox1).Assembly.GetName().Version.ToString()}, Shown)
               End Sub)
    End Sub
End Class
