' Runs the program's MDI main window: menu items and the side link panels Tools1 to Tools4 open
' data windows, modal dialogs and report forms. The small toolbar and the Tools1 links hold no
' logic of their own; they forward clicks through PerformClick to whatever menu items sit in the
' public ToolMenu fields. Most data windows live in shared fields, and their opening handlers
' dispose the old instance before building a new one, so each such field names one live window.
' Timer1 copies the toolbar buttons' enabled state onto the links, and the form also backs up and
' restores the Database.mdb file in the startup folder.
Imports cylalin.Access
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Public Class MainFrm
    ''' <summary>
    ''' Created from Connection.Connect when the form is constructed, before MainFrm_Load runs.
    ''' </summary>
    Private OperatData As New Wuming.Operation(Connection.Connect)

    '定义主窗体的small工具条的菜单
    Public ToolMenuAdd As ToolStripMenuItem
    ''' <summary>
    ''' These slots are cleared in MainFrm_Load and read by the toolbar Click handlers and the
    ''' Tools1 and Tools2 link handlers, which call PerformClick on them. A slot must hold a menu
    ''' item before its button or link is used, because PerformClick on Nothing throws.
    ''' </summary>
    Public ToolMenuEdit As ToolStripMenuItem
    Public ToolMenuDel As ToolStripMenuItem
    Public ToolMenuDetailed As ToolStripMenuItem
    Public ToolMenuPrint As ToolStripMenuItem
    Public ToolMenuFind As ToolStripMenuItem
    Public ToolMenuReFresh As ToolStripMenuItem
    Public ToolMenuTimer As Timer
    Public ToolMenuListView As ListView

    ''' <summary>
    ''' Created with the form and shown as its first MDI child in MainFrm_Load.
    ''' </summary>
    Public BackPic As New BackImage

    ''' <summary>
    ''' The previous Material window is disposed before a new one is built, so repeated clicks never
    ''' stack copies. ToolStripMenuItem6 and 车辆ToolStripMenuItem1 rebuild the same field and then
    ''' also click its search item.
    ''' </summary>
    Private Sub 配件档案ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 配件档案ToolStripMenuItem.Click
        MaterialInfo.Dispose()
        MaterialInfo = New Material
        ' MdiParent is set before Show so the window opens inside the main frame; maximizing then
        ' fills the frame's client area.
        MaterialInfo.MdiParent = Me
        MaterialInfo.WindowState = FormWindowState.Maximized
        MaterialInfo.Show()
    End Sub

    Private Sub 供应商档案ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 供应商档案ToolStripMenuItem.Click
        ProviderMessage.Dispose()
        ProviderMessage = New Provider
        ProviderMessage.MdiParent = Me
        ProviderMessage.Show()
    End Sub

    ''' <summary>
    ''' The button runs whatever menu item ToolMenuAdd currently holds, so one button drives the
    ''' module whose item was placed in the slot last.
    ''' </summary>
    Private Sub ToolAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAdd.Click
        Me.ToolMenuAdd.PerformClick()
    End Sub

    Private Sub ToolDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolDel.Click
        Me.ToolMenuDel.PerformClick()
    End Sub

    Private Sub ToolEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolEdit.Click
        Me.ToolMenuEdit.PerformClick()
    End Sub

    Private Sub ToolFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolFind.Click
        Me.ToolMenuFind.PerformClick()
    End Sub

    Private Sub 客户分类ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 客户分类ToolStripMenuItem.Click
        ' A fresh GuestTypeList is made on every click and shown modally with MainFrm as owner. A
        ' modal form cannot be an MDI child, so no MdiParent is set.
        Dim guesttypeFUHAO As New GuestTypeList
        guesttypeFUHAO.ShowDialog(Me)
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        ' Employee windows are kept in no shared field, so each click opens one more independent
        ' MDI child.
        Dim 员工管理PCM12345 As New Employee
        员工管理PCM12345.MdiParent = Me
        员工管理PCM12345.Show()
    End Sub

    Private Sub 供应商分类ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 供应商分类ToolStripMenuItem.Click
        ' This field is disposed and rebuilt like the MDI windows, but the new instance is shown
        ' modally instead.
        ProviderTypeMessage.Dispose()
        ProviderTypeMessage = New ProviderType
        ProviderTypeMessage.ShowDialog(Me)
    End Sub

    Private Sub 配件采购CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 配件采购CToolStripMenuItem.Click
        ' 采购查找FToolStripMenuItem_Click rebuilds the same BuyMessage field, so both entries replace
        ' a single purchase window.
        BuyMessage.Dispose()
        BuyMessage = New Buy
        BuyMessage.MdiParent = Me
        BuyMessage.Show()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' The same guest field is rebuilt by ToolStripMenuItem7 and 客户ToolStripMenuItem1, which
        ' then also click its search item.
        Access.GuestMessage.Dispose()
        Access.GuestMessage = New guest
        Access.GuestMessage.MdiParent = Me
        Access.GuestMessage.Show()
    End Sub

    Private Sub 会员分类ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员分类ToolStripMenuItem.Click
        Dim CardTypeWM As New MemberType
        CardTypeWM.ShowDialog(Me)
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        MemberMessage.Dispose()
        MemberMessage = New MemberCard
        MemberMessage.MdiParent = Me
        MemberMessage.Show()
    End Sub

    Private Sub 车型ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 车型ToolStripMenuItem.Click
        CarTypeMessage.Dispose()
        CarTypeMessage = New CarType
        CarTypeMessage.ShowDialog(Me)
    End Sub

    Private Sub 配件销售SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 配件销售SToolStripMenuItem.Click
        ' 销售单查找FToolStripMenuItem_Click rebuilds the same SaleMessage field.
        SaleMessage.Dispose()
        SaleMessage = New Sale
        SaleMessage.MdiParent = Me
        SaleMessage.Show()
    End Sub

    Private Sub 客户退货ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 客户退货ToolStripMenuItem.Click
        BackSaleMessage.Dispose()
        BackSaleMessage = New BackSale
        BackSaleMessage.MdiParent = Me
        BackSaleMessage.Show()
    End Sub

    Private Sub 配件退货BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 配件退货BToolStripMenuItem.Click
        BackBuyMessage.Dispose()
        BackBuyMessage = New BackBuy
        BackBuyMessage.MdiParent = Me
        BackBuyMessage.Show()
    End Sub

    Private Sub 配件订单OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 配件订单OToolStripMenuItem.Click
        BuyOrderMessage.Dispose()
        BuyOrderMessage = New BuyOrder
        BuyOrderMessage.MdiParent = Me
        BuyOrderMessage.Show()
    End Sub

    Private Sub 配件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 配件ToolStripMenuItem.Click
        ' Tools2 link 3 rebuilds this sale-order window in exactly the same way.
        SaleOrderMessage.Dispose()
        SaleOrderMessage = New SaleOrder
        SaleOrderMessage.MdiParent = Me
        SaleOrderMessage.Show()
    End Sub

    Private Sub 如何注册ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 如何注册ToolStripMenuItem.Click

    End Sub

    Private Sub 采购排行SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采购排行SToolStripMenuItem.Click
        SortBuy.Dispose()
        SortBuy = New BuySorted
        SortBuy.MdiParent = Me
        SortBuy.Show()
    End Sub

    Private Sub 采购查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采购查找FToolStripMenuItem.Click
        ' This handler rebuilds the purchase window exactly as 配件采购CToolStripMenuItem_Click does,
        ' then clicks its search item.
        BuyMessage.Dispose()
        BuyMessage = New Buy
        BuyMessage.MdiParent = Me
        BuyMessage.Show()
        ' Show comes first, so the search item is clicked on a form that has already loaded.
        BuyMessage.查找FToolStripMenuItem.PerformClick()
    End Sub

    Private Sub 销售排行榜SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售排行榜SToolStripMenuItem.Click
        SortSale.Dispose()
        SortSale = New SaleSorted
        SortSale.MdiParent = Me
        SortSale.Show()
    End Sub

    Private Sub 销售单查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售单查找FToolStripMenuItem.Click
        SaleMessage.Dispose()
        SaleMessage = New Sale
        SaleMessage.MdiParent = Me
        SaleMessage.Show()
        SaleMessage.查找FToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        MaterialInfo.Dispose()
        MaterialInfo = New Material
        MaterialInfo.MdiParent = Me
        MaterialInfo.WindowState = FormWindowState.Maximized
        MaterialInfo.Show()
        MaterialInfo.查找FToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Access.GuestMessage.Dispose()
        Access.GuestMessage = New guest
        Access.GuestMessage.MdiParent = Me
        Access.GuestMessage.Show()
        Access.GuestMessage.查找FToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        ProviderMessage.Dispose()
        ProviderMessage = New Provider
        ProviderMessage.MdiParent = Me
        ProviderMessage.Show()
        ProviderMessage.查找FToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        MemberMessage.Dispose()
        MemberMessage = New MemberCard
        MemberMessage.MdiParent = Me
        MemberMessage.Show()
        MemberMessage.查找FToolStripMenuItem.PerformClick()
    End Sub

    Private Sub 库存CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 库存CToolStripMenuItem.Click
        ' ToolSurplus_Click replaces the same stock window.
        InWaCount.Dispose()
        InWaCount = New InWaMaterial
        InWaCount.MdiParent = Me
        InWaCount.Show()
    End Sub

    Private Sub ToolPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolPrint.Click
        Me.ToolMenuPrint.PerformClick()
    End Sub

    Private Sub 车辆ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 车辆ToolStripMenuItem1.Click
        MaterialInfo.Dispose()
        MaterialInfo = New Material
        MaterialInfo.MdiParent = Me
        MaterialInfo.WindowState = FormWindowState.Maximized
        MaterialInfo.Show()
        MaterialInfo.查找FToolStripMenuItem.PerformClick()
    End Sub

    Private Sub 客户ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 客户ToolStripMenuItem1.Click
        Access.GuestMessage.Dispose()
        Access.GuestMessage = New guest
        Access.GuestMessage.MdiParent = Me
        Access.GuestMessage.Show()
        Access.GuestMessage.查找FToolStripMenuItem.PerformClick()
    End Sub

    Private Sub 会员ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员ToolStripMenuItem1.Click
        MemberMessage.Dispose()
        MemberMessage = New MemberCard
        MemberMessage.MdiParent = Me
        MemberMessage.Show()
        MemberMessage.查找FToolStripMenuItem.PerformClick()
    End Sub

    Private Sub 供应商ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 供应商ToolStripMenuItem1.Click
        ProviderMessage.Dispose()
        ProviderMessage = New Provider
        ProviderMessage.MdiParent = Me
        ProviderMessage.Show()
        ProviderMessage.查找FToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolSurplus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSurplus.Click
        InWaCount.Dispose()
        InWaCount = New InWaMaterial
        InWaCount.MdiParent = Me
        InWaCount.Show()
    End Sub

    Private Sub 员工档案报表EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 员工档案报表EToolStripMenuItem.Click
        ' Report windows open as top-level forms rather than MDI children, so they are not
        ' confined to the main frame.
        Dim PrintEmployeeWM As New PrintEmployee
        PrintEmployeeWM.Show()
    End Sub

    Private Sub 配件档案报表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 配件档案报表ToolStripMenuItem.Click
        ' Of the report handlers, only this one keeps a shared field and disposes the previous
        ' instance; the others build a new form on every click.
        MaterialPrint.Dispose()
        MaterialPrint = New PrintMaterial
        MaterialPrint.Show()
    End Sub

    Private Sub 客户档案报表GToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 客户档案报表GToolStripMenuItem.Click
        Dim PrintGuestWM As New PrintGuest
        PrintGuestWM.Show()
    End Sub

    Private Sub 会员档案报表MToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员档案报表MToolStripMenuItem.Click
        Dim PrintMemberWM As New PrintMember
        PrintMemberWM.Show()
    End Sub

    Private Sub 供应商档案ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 供应商档案ToolStripMenuItem1.Click
        Dim PrintProviderWM As New PrintProvider
        PrintProviderWM.Show()
    End Sub

    Private Sub 配件采购记录报表BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 配件采购记录报表BToolStripMenuItem.Click
        Dim PrintBuyConditionWM As New PrintBuyCondition
        PrintBuyConditionWM.Show()
    End Sub

    Private Sub 配件采购订单报表OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 配件采购订单报表OToolStripMenuItem.Click
        Dim PrintBuyOrderConditionWM As New PrintBuyOrderCondition
        ' ShowDialog is called without an owner here, so the active window becomes the owner,
        ' while the two return-record reports pass MainFrm explicitly.
        PrintBuyOrderConditionWM.ShowDialog()
    End Sub

    Private Sub 配件退货记录报表RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 配件退货记录报表RToolStripMenuItem.Click
        Dim PrintBackBuyconditiON As New PrintBackBuyCondition
        PrintBackBuyconditiON.ShowDialog(Me)
    End Sub

    Private Sub 销售记录报表SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售记录报表SToolStripMenuItem.Click
        Dim PrintSaleConditionWM As New PrintSaleCondition
        PrintSaleConditionWM.ShowDialog()
    End Sub

    Private Sub 销售订单报表OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售订单报表OToolStripMenuItem.Click
        Dim PrintSaleOrderConditionWM As New PrintSaleOrderCondition
        PrintSaleOrderConditionWM.ShowDialog()
    End Sub

    Private Sub 销售退货报表RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 销售退货报表RToolStripMenuItem.Click
        Dim PrintBackSaleConditionWM As New PrintBackSaleCondition
        PrintBackSaleConditionWM.ShowDialog(Me)
    End Sub

    Private Sub 关于AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于AToolStripMenuItem.Click
        Dim 关于wuMING As New AboutBox1
        关于wuMING.ShowDialog()
    End Sub

    Private Sub MainFrm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' This first height is overwritten at once. Only Height - Top - 60 remains: for example, a
        ' form 768 pixels high with the strip at Top 100 gives 608.
        Me.ToolStrip10.Height = Me.Height - Me.ToolStrip10.Top - 83
        Me.ToolStrip10.Height = Me.Height - Me.ToolStrip10.Top - 60
        ' Panels drop from the bottom as the form shrinks: above 715 all four show, from 556 to
        ' 715 Tools4 is hidden, and from 396 to 555 Tools3 and Tools4 are hidden. At 395 or below
        ' no branch matches, so visibility stays as the last matching resize left it. For example,
        ' a jump from 600 straight to 380 keeps Tools1 to Tools3 visible.
        If Me.Height > 715 Then
            Tools1.Visible() = True
            Tools2.Visible() = True
            Tools3.Visible() = True
            Tools4.Visible() = True
        ElseIf Me.Height > 555 And Me.Height <= 715 Then
            Tools1.Visible() = True
            Tools2.Visible() = True
            Tools3.Visible() = True
            Tools4.Visible() = False
        ElseIf Me.Height > 395 And Me.Height <= 555 Then
            Tools1.Visible() = True
            Tools2.Visible() = True
            Tools3.Visible() = False
            Tools4.Visible() = False
        End If
    End Sub

    ''' <summary>
    ''' Index is the link number raised by Tools1: 1 is add, 2 edit, 3 delete and 4 find, each run
    ''' through its ToolMenu slot. Any other value does nothing.
    ''' </summary>
    Private Sub Tools1_LinkClicked(ByVal Index As Integer) Handles Tools1.LinkClicked
        If Index = 1 Then
            ToolMenuAdd.PerformClick()
        ElseIf Index = 2 Then
            ToolMenuEdit.PerformClick()
        ElseIf Index = 3 Then
            ToolMenuDel.PerformClick()
        ElseIf Index = 4 Then
            ToolMenuFind.PerformClick()
        End If
    End Sub

    Private Sub MainFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' BackPic is shown before anything else, so the background child exists before any module
        ' window opens.
        BackPic.MdiParent = Me
        BackPic.Show()
        ' Passing through Normal makes the Maximized assignment a real state change, whatever
        ' state the form starts in.
        WindowState = FormWindowState.Normal
        WindowState = FormWindowState.Maximized
        ' The slots start empty. The toolbar buttons are disabled just below, and Timer1_Tick
        ' copies that state to the Tools1 links, which keeps the forwarding handlers from running
        ' against Nothing.
        ToolMenuAdd = Nothing
        ToolMenuEdit = Nothing
        ToolMenuDel = Nothing
        ToolMenuDetailed = Nothing
        ToolMenuPrint = Nothing
        ToolMenuFind = Nothing
        ToolMenuReFresh = Nothing
        ToolMenuTimer = Nothing
        ToolMenuListView = Nothing

        ToolAdd.Enabled = False
        ToolDel.Enabled = False
        ToolEdit.Enabled = False
        ToolFind.Enabled = False
        ToolPrint.Enabled = False
        ' These link numbers match the LinkClicked indices. Tools2 link 1, Tools3 link 1 and
        ' Tools4 link 3 have no branch in their handlers, and Timer1_Tick never re-enables them.
        Tools2.Link(1) = False
        Tools3.Link(1) = False
        Tools4.Link(3) = False
        ' Only the month of the local date is checked. From July through December of any year the
        ' message shows and Application.Exit ends the program; January to June pass.
        If Now.Month > 6 Then
            MsgBox("试用版过期!", MsgBoxStyle.Information, "智达软件")
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' This entry restores rather than backs up: it copies a chosen .wzj file over Database.mdb in
    ''' the startup folder, closing the connection first so the file is not held open while it is
    ''' replaced.
    ''' </summary>
    Private Sub BackUpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackUpToolStripMenuItem.Click
        Try
            Dim NewFile As New OpenFileDialog
            NewFile.Filter = "数据库|*.wzj"
            NewFile.Title = "数据库恢复"
            NewFile.ShowDialog()
            ' If the dialog is dismissed without a chosen file, there is no name, so nothing is
            ' closed or copied.
            If Trim(NewFile.FileName) <> "" Then
                Connection.Close()
                My.Computer.FileSystem.CopyFile(NewFile.FileName, Application.StartupPath + "\Database.mdb", _
                                                Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                                                Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                MsgBox("恢复成功，程序将自动关闭，请重新打开以自动刷新数据库！", MsgBoxStyle.Information, "提示")
                ' After a restore the form closes, since the message tells the user to reopen the
                ' program to load the new file. The Catch closes it too, whether or not the copy
                ' had begun.
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "提示")
            Me.Close()
        End Try
    End Sub

    Private Sub PathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathToolStripMenuItem.Click
        ' The writer opens in append mode, so each click adds another line and repeated clicks
        ' repeat the startup path in DBPath.txt. Close flushes the text and releases the file.
        Dim file As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath + "\DBPath.txt", True)

        file.WriteLine(Application.StartupPath)
        file.Close()

    End Sub

    Private Sub ReadPathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadPathToolStripMenuItem.Click

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The toolbar buttons' enabled state is copied onto the links on every tick, so both
        ' controls stay in step. Tools1 links 1 to 4 follow the same add, edit, delete and find
        ' order as Tools1_LinkClicked, and Tools2 link 4 tracks print.
        Tools1.Link(1) = ToolAdd.Enabled
        Tools1.Link(2) = ToolEdit.Enabled
        Tools1.Link(3) = ToolDel.Enabled
        Tools1.Link(4) = ToolFind.Enabled
        Tools2.Link(4) = ToolPrint.Enabled
    End Sub

    Private Sub Tools1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools1.Load

    End Sub

    Private Sub Tools2_LinkClicked(ByVal Index As Integer) Handles Tools2.LinkClicked
        Try
            ' Link 4 runs the print slot and link 3 rebuilds the shared sale-order window. Any
            ' exception, such as PerformClick on an empty print slot, is discarded, so a failed
            ' click shows nothing.
            If Index = 4 Then
                ToolMenuPrint.PerformClick()
            ElseIf Index = 3 Then
                SaleOrderMessage.Dispose()
                SaleOrderMessage = New SaleOrder
                SaleOrderMessage.MdiParent = Me
                SaleOrderMessage.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Tools4_LinkClicked(ByVal Index As Integer) Handles Tools4.LinkClicked
        ' Link 4 exits after a Yes answer, link 1 backs up and link 2 restores. Link 3 is disabled
        ' in Load and has no branch here.
        If Index = 4 Then
            If MsgBox("是否要退出？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        ElseIf Index = 1 Then
            Try
                ' The backup target comes from a save dialog, while the source is always
                ' Database.mdb in the startup folder.
                Dim backup As New SaveFileDialog
                backup.Filter = "数据库|*.wzj"
                backup.Title = "数据库备份"
                backup.ShowDialog()
                If Trim(backup.FileName) <> "" Then
                    ' The database is copied while the connection stays open. AllDialogs shows the
                    ' shell's progress and prompts, and DoNothing means cancelling there raises no
                    ' exception. FileIO.FileSystem is called straight, as My.Computer's proxy with UI
                    ' options copies a directory instead under Mono.
                    Microsoft.VisualBasic.FileIO.FileSystem.CopyFile(Application.StartupPath + "\Database.mdb", _
                                                    backup.FileName, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, _
                                                    Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                    ' Copy failures go to the Catch, which reports them without closing anything,
                    ' because a backup only reads the live database.
                    MsgBox("备份成功！", MsgBoxStyle.Information, "提示")
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "提示")
            End Try
        ElseIf Index = 2 Then
            Try
                Dim NewFile As New OpenFileDialog
                NewFile.Filter = "数据库|*.wzj"
                NewFile.Title = "数据库恢复"
                NewFile.ShowDialog()
                If Trim(NewFile.FileName) <> "" Then
                    ' This is the same restore sequence as BackUpToolStripMenuItem_Click, called
                    ' through FileIO.FileSystem directly: close the connection, overwrite
                    ' Database.mdb, then close the form on success or on failure.
                    Connection.Close()
                    Microsoft.VisualBasic.FileIO.FileSystem.CopyFile(NewFile.FileName, Application.StartupPath + "\Database.mdb", _
                                                    Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                                                    Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                    MsgBox("恢复成功，程序将自动关闭，请重新打开以自动刷新数据库！", MsgBoxStyle.Information, "提示")
                    Me.Close()
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "提示")
                Me.Close()
            End Try
        End If
    End Sub

    Private Sub Tools4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools4.Load
    End Sub

    Private Sub Tools3_LinkClicked(ByVal Index As Integer) Handles Tools3.LinkClicked
        ' Link 2 opens the turn dialog modally with MainFrm as owner, and links 3 and 4 only show
        ' fixed messages. Link 1 is disabled in Load and has no branch.
        If Index = 2 Then
            Dim wuming As New turn
            wuming.ShowDialog(Me)
        ElseIf Index = 4 Then
            MsgBox("请与智达软件公司联系！", MsgBoxStyle.Information, "提示")
        ElseIf Index = 3 Then
            MsgBox("由于您还没有注册正版软件，所以现在不提供技术支持！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub Tools3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools3.Load
    End Sub

    Private Sub 退出EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出EToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Tools2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tools2.Load
    End Sub

    ''' <summary>
    ''' This handler is attached to 财务ToolStripMenuItem, whatever its own name says. CountMoney has
    ''' no shared field, so each click adds another MDI child.
    ''' </summary>
    Private Sub 财务统计CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 财务ToolStripMenuItem.Click
        Dim shouzhi As New CountMoney
        shouzhi.MdiParent = Me
        shouzhi.Show()
    End Sub

    Private Sub 今日财务TToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 今日财务TToolStripMenuItem.Click
        ' Like the finance window above, a new TodayMoneyCount is made on every click, with
        ' nothing disposing earlier copies.
        Dim cmj As New TodayMoneyCount
        cmj.MdiParent = Me
        cmj.Show()
    End Sub

End Class
