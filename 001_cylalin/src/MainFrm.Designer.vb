<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFrm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.配件档案ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.供应商档案ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.因定信息UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.车型ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.客户分类ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.会员分类ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.供应商分类ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.退出EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.配件采购CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.配件订单OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.配件退货BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.采购排行SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.采购查找FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售管理SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.配件销售SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.配件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.客户退货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.销售排行榜SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售单查找FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.辅助管理AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator
        Me.其它收支OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.财务管理MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.财务ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator
        Me.今日财务TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.报表管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.员工档案报表EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.客户档案报表GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.会员档案报表MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.配件档案报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.供应商档案ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator
        Me.配件采购记录报表BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.配件采购订单报表OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.配件退货记录报表RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator
        Me.销售记录报表SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售订单报表OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.销售退货报表RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帮助HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.关于AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.如何注册ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolAdd = New System.Windows.Forms.ToolStripButton
        Me.ToolEdit = New System.Windows.Forms.ToolStripButton
        Me.ToolDel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolFind = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton26 = New System.Windows.Forms.ToolStripSplitButton
        Me.会员ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.供应商ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.客户ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.车辆ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolDesign = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolSurplus = New System.Windows.Forms.ToolStripButton
        Me.ToolTimer = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolHelp = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Tools4 = New Lordania.Tools
        Me.Tools3 = New Lordania.Tools
        Me.Tools2 = New Lordania.Tools
        Me.Tools1 = New Lordania.Tools
        Me.ToolStrip10 = New System.Windows.Forms.ToolStrip
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.库存管理WToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.库存CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem1, Me.销售管理SToolStripMenuItem, Me.辅助管理AToolStripMenuItem, Me.财务管理MToolStripMenuItem, Me.报表管理ToolStripMenuItem, Me.帮助HToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.配件档案ToolStripMenuItem, Me.ToolStripMenuItem10, Me.ToolStripMenuItem3, Me.ToolStripMenuItem13, Me.供应商档案ToolStripMenuItem, Me.ToolStripMenuItem8, Me.因定信息UToolStripMenuItem, Me.ToolStripMenuItem9, Me.退出EToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(83, 20)
        Me.ToolStripMenuItem2.Text = "基本信息(&J)"
        '
        '配件档案ToolStripMenuItem
        '
        Me.配件档案ToolStripMenuItem.Image = CType(resources.GetObject("配件档案ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.配件档案ToolStripMenuItem.Name = "配件档案ToolStripMenuItem"
        Me.配件档案ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.配件档案ToolStripMenuItem.Text = "配件档案(&F)"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = CType(resources.GetObject("ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem10.Text = "员工档案(&E)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem3.Text = "客户档案(&G)"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Image = CType(resources.GetObject("ToolStripMenuItem13.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem13.Text = "会员档案(&M)"
        '
        '供应商档案ToolStripMenuItem
        '
        Me.供应商档案ToolStripMenuItem.Name = "供应商档案ToolStripMenuItem"
        Me.供应商档案ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.供应商档案ToolStripMenuItem.Text = "供应商档案(&P)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(145, 6)
        '
        '因定信息UToolStripMenuItem
        '
        Me.因定信息UToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.车型ToolStripMenuItem, Me.ToolStripMenuItem12, Me.客户分类ToolStripMenuItem, Me.会员分类ToolStripMenuItem, Me.ToolStripMenuItem11, Me.供应商分类ToolStripMenuItem})
        Me.因定信息UToolStripMenuItem.Image = CType(resources.GetObject("因定信息UToolStripMenuItem.Image"), System.Drawing.Image)
        Me.因定信息UToolStripMenuItem.Name = "因定信息UToolStripMenuItem"
        Me.因定信息UToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.因定信息UToolStripMenuItem.Text = "固定信息(&U)"
        '
        '车型ToolStripMenuItem
        '
        Me.车型ToolStripMenuItem.Name = "车型ToolStripMenuItem"
        Me.车型ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.车型ToolStripMenuItem.Text = "车型"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(127, 6)
        '
        '客户分类ToolStripMenuItem
        '
        Me.客户分类ToolStripMenuItem.Name = "客户分类ToolStripMenuItem"
        Me.客户分类ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.客户分类ToolStripMenuItem.Text = "客户分类"
        '
        '会员分类ToolStripMenuItem
        '
        Me.会员分类ToolStripMenuItem.Name = "会员分类ToolStripMenuItem"
        Me.会员分类ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.会员分类ToolStripMenuItem.Text = "会员分类"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(127, 6)
        '
        '供应商分类ToolStripMenuItem
        '
        Me.供应商分类ToolStripMenuItem.Name = "供应商分类ToolStripMenuItem"
        Me.供应商分类ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.供应商分类ToolStripMenuItem.Text = "供应商分类"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(145, 6)
        '
        '退出EToolStripMenuItem
        '
        Me.退出EToolStripMenuItem.Name = "退出EToolStripMenuItem"
        Me.退出EToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.退出EToolStripMenuItem.Text = "退出(&E)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.配件采购CToolStripMenuItem, Me.配件订单OToolStripMenuItem, Me.配件退货BToolStripMenuItem, Me.ToolStripMenuItem4, Me.采购排行SToolStripMenuItem, Me.采购查找FToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(83, 20)
        Me.ToolStripMenuItem1.Text = "采购管理(&B)"
        '
        '配件采购CToolStripMenuItem
        '
        Me.配件采购CToolStripMenuItem.Name = "配件采购CToolStripMenuItem"
        Me.配件采购CToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.配件采购CToolStripMenuItem.Text = "配件采购(&C)"
        '
        '配件订单OToolStripMenuItem
        '
        Me.配件订单OToolStripMenuItem.Name = "配件订单OToolStripMenuItem"
        Me.配件订单OToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.配件订单OToolStripMenuItem.Text = "配件订单(&O)"
        '
        '配件退货BToolStripMenuItem
        '
        Me.配件退货BToolStripMenuItem.Name = "配件退货BToolStripMenuItem"
        Me.配件退货BToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.配件退货BToolStripMenuItem.Text = "配件退货(&B)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(145, 6)
        '
        '采购排行SToolStripMenuItem
        '
        Me.采购排行SToolStripMenuItem.Name = "采购排行SToolStripMenuItem"
        Me.采购排行SToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.采购排行SToolStripMenuItem.Text = "采购排行榜(&S)"
        '
        '采购查找FToolStripMenuItem
        '
        Me.采购查找FToolStripMenuItem.Name = "采购查找FToolStripMenuItem"
        Me.采购查找FToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.采购查找FToolStripMenuItem.Text = "采购单查找(&F)"
        '
        '销售管理SToolStripMenuItem
        '
        Me.销售管理SToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.配件销售SToolStripMenuItem, Me.配件ToolStripMenuItem, Me.客户退货ToolStripMenuItem, Me.ToolStripMenuItem14, Me.销售排行榜SToolStripMenuItem, Me.销售单查找FToolStripMenuItem})
        Me.销售管理SToolStripMenuItem.Name = "销售管理SToolStripMenuItem"
        Me.销售管理SToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.销售管理SToolStripMenuItem.Text = "销售管理(&S)"
        '
        '配件销售SToolStripMenuItem
        '
        Me.配件销售SToolStripMenuItem.Name = "配件销售SToolStripMenuItem"
        Me.配件销售SToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.配件销售SToolStripMenuItem.Text = "配件销售(&S)"
        '
        '配件ToolStripMenuItem
        '
        Me.配件ToolStripMenuItem.Name = "配件ToolStripMenuItem"
        Me.配件ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.配件ToolStripMenuItem.Text = "客户订单(&O)"
        '
        '客户退货ToolStripMenuItem
        '
        Me.客户退货ToolStripMenuItem.Name = "客户退货ToolStripMenuItem"
        Me.客户退货ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.客户退货ToolStripMenuItem.Text = "客户退货(&B)"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(145, 6)
        '
        '销售排行榜SToolStripMenuItem
        '
        Me.销售排行榜SToolStripMenuItem.Name = "销售排行榜SToolStripMenuItem"
        Me.销售排行榜SToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.销售排行榜SToolStripMenuItem.Text = "销售排行榜(&S)"
        '
        '销售单查找FToolStripMenuItem
        '
        Me.销售单查找FToolStripMenuItem.Name = "销售单查找FToolStripMenuItem"
        Me.销售单查找FToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.销售单查找FToolStripMenuItem.Text = "销售单查找(&F)"
        '
        '辅助管理AToolStripMenuItem
        '
        Me.辅助管理AToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem18, Me.ToolStripMenuItem5, Me.ToolStripMenuItem15, Me.库存CToolStripMenuItem, Me.其它收支OToolStripMenuItem, Me.BackUpToolStripMenuItem, Me.PathToolStripMenuItem, Me.ReadPathToolStripMenuItem})
        Me.辅助管理AToolStripMenuItem.Name = "辅助管理AToolStripMenuItem"
        Me.辅助管理AToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.辅助管理AToolStripMenuItem.Text = "辅助管理(&A)"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem6.Text = "配件查找(&F)"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem7.Text = "客户查找(&G)"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem18.Text = "会员查找(&M)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem5.Text = "供应商查找(&F)"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(149, 6)
        '
        '其它收支OToolStripMenuItem
        '
        Me.其它收支OToolStripMenuItem.Name = "其它收支OToolStripMenuItem"
        Me.其它收支OToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.其它收支OToolStripMenuItem.Text = "其它收支(&O)"
        Me.其它收支OToolStripMenuItem.Visible = False
        '
        'BackUpToolStripMenuItem
        '
        Me.BackUpToolStripMenuItem.Name = "BackUpToolStripMenuItem"
        Me.BackUpToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BackUpToolStripMenuItem.Text = "BackUp"
        Me.BackUpToolStripMenuItem.Visible = False
        '
        'PathToolStripMenuItem
        '
        Me.PathToolStripMenuItem.Name = "PathToolStripMenuItem"
        Me.PathToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PathToolStripMenuItem.Text = "Path"
        Me.PathToolStripMenuItem.Visible = False
        '
        'ReadPathToolStripMenuItem
        '
        Me.ReadPathToolStripMenuItem.Name = "ReadPathToolStripMenuItem"
        Me.ReadPathToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ReadPathToolStripMenuItem.Text = "readPath"
        Me.ReadPathToolStripMenuItem.Visible = False
        '
        '财务管理MToolStripMenuItem
        '
        Me.财务管理MToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.财务ToolStripMenuItem, Me.ToolStripMenuItem19, Me.今日财务TToolStripMenuItem})
        Me.财务管理MToolStripMenuItem.Name = "财务管理MToolStripMenuItem"
        Me.财务管理MToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.财务管理MToolStripMenuItem.Text = "财务管理(&M)"
        '
        '财务ToolStripMenuItem
        '
        Me.财务ToolStripMenuItem.Name = "财务ToolStripMenuItem"
        Me.财务ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.财务ToolStripMenuItem.Text = "财务统计(&C)"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(149, 6)
        '
        '今日财务TToolStripMenuItem
        '
        Me.今日财务TToolStripMenuItem.Enabled = False
        Me.今日财务TToolStripMenuItem.Name = "今日财务TToolStripMenuItem"
        Me.今日财务TToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.今日财务TToolStripMenuItem.Text = "今日财务(&T)"
        '
        '报表管理ToolStripMenuItem
        '
        Me.报表管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.员工档案报表EToolStripMenuItem, Me.客户档案报表GToolStripMenuItem, Me.会员档案报表MToolStripMenuItem, Me.配件档案报表ToolStripMenuItem, Me.供应商档案ToolStripMenuItem1, Me.ToolStripMenuItem16, Me.配件采购记录报表BToolStripMenuItem, Me.配件采购订单报表OToolStripMenuItem, Me.配件退货记录报表RToolStripMenuItem, Me.ToolStripMenuItem17, Me.销售记录报表SToolStripMenuItem, Me.销售订单报表OToolStripMenuItem, Me.销售退货报表RToolStripMenuItem})
        Me.报表管理ToolStripMenuItem.Name = "报表管理ToolStripMenuItem"
        Me.报表管理ToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.报表管理ToolStripMenuItem.Text = "报表管理(&R)"
        '
        '员工档案报表EToolStripMenuItem
        '
        Me.员工档案报表EToolStripMenuItem.Image = CType(resources.GetObject("员工档案报表EToolStripMenuItem.Image"), System.Drawing.Image)
        Me.员工档案报表EToolStripMenuItem.Name = "员工档案报表EToolStripMenuItem"
        Me.员工档案报表EToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.员工档案报表EToolStripMenuItem.Text = "员工档案报表(&E)"
        '
        '客户档案报表GToolStripMenuItem
        '
        Me.客户档案报表GToolStripMenuItem.Image = CType(resources.GetObject("客户档案报表GToolStripMenuItem.Image"), System.Drawing.Image)
        Me.客户档案报表GToolStripMenuItem.Name = "客户档案报表GToolStripMenuItem"
        Me.客户档案报表GToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.客户档案报表GToolStripMenuItem.Text = "客户档案报表(&G)"
        '
        '会员档案报表MToolStripMenuItem
        '
        Me.会员档案报表MToolStripMenuItem.Image = CType(resources.GetObject("会员档案报表MToolStripMenuItem.Image"), System.Drawing.Image)
        Me.会员档案报表MToolStripMenuItem.Name = "会员档案报表MToolStripMenuItem"
        Me.会员档案报表MToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.会员档案报表MToolStripMenuItem.Text = "会员档案报表(&M)"
        '
        '配件档案报表ToolStripMenuItem
        '
        Me.配件档案报表ToolStripMenuItem.Image = CType(resources.GetObject("配件档案报表ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.配件档案报表ToolStripMenuItem.Name = "配件档案报表ToolStripMenuItem"
        Me.配件档案报表ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.配件档案报表ToolStripMenuItem.Text = "配件档案报表(&F)"
        '
        '供应商档案ToolStripMenuItem1
        '
        Me.供应商档案ToolStripMenuItem1.Image = CType(resources.GetObject("供应商档案ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.供应商档案ToolStripMenuItem1.Name = "供应商档案ToolStripMenuItem1"
        Me.供应商档案ToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.供应商档案ToolStripMenuItem1.Text = "供应商档案报表(&P)"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(169, 6)
        '
        '配件采购记录报表BToolStripMenuItem
        '
        Me.配件采购记录报表BToolStripMenuItem.Image = CType(resources.GetObject("配件采购记录报表BToolStripMenuItem.Image"), System.Drawing.Image)
        Me.配件采购记录报表BToolStripMenuItem.Name = "配件采购记录报表BToolStripMenuItem"
        Me.配件采购记录报表BToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.配件采购记录报表BToolStripMenuItem.Text = "采购记录报表(&B)"
        '
        '配件采购订单报表OToolStripMenuItem
        '
        Me.配件采购订单报表OToolStripMenuItem.Image = CType(resources.GetObject("配件采购订单报表OToolStripMenuItem.Image"), System.Drawing.Image)
        Me.配件采购订单报表OToolStripMenuItem.Name = "配件采购订单报表OToolStripMenuItem"
        Me.配件采购订单报表OToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.配件采购订单报表OToolStripMenuItem.Text = "采购订单报表(&O)"
        '
        '配件退货记录报表RToolStripMenuItem
        '
        Me.配件退货记录报表RToolStripMenuItem.Image = CType(resources.GetObject("配件退货记录报表RToolStripMenuItem.Image"), System.Drawing.Image)
        Me.配件退货记录报表RToolStripMenuItem.Name = "配件退货记录报表RToolStripMenuItem"
        Me.配件退货记录报表RToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.配件退货记录报表RToolStripMenuItem.Text = "采购退货报表(&R)"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(169, 6)
        '
        '销售记录报表SToolStripMenuItem
        '
        Me.销售记录报表SToolStripMenuItem.Image = CType(resources.GetObject("销售记录报表SToolStripMenuItem.Image"), System.Drawing.Image)
        Me.销售记录报表SToolStripMenuItem.Name = "销售记录报表SToolStripMenuItem"
        Me.销售记录报表SToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.销售记录报表SToolStripMenuItem.Text = "销售记录报表(&S)"
        '
        '销售订单报表OToolStripMenuItem
        '
        Me.销售订单报表OToolStripMenuItem.Image = CType(resources.GetObject("销售订单报表OToolStripMenuItem.Image"), System.Drawing.Image)
        Me.销售订单报表OToolStripMenuItem.Name = "销售订单报表OToolStripMenuItem"
        Me.销售订单报表OToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.销售订单报表OToolStripMenuItem.Text = "销售订单报表(&O)"
        '
        '销售退货报表RToolStripMenuItem
        '
        Me.销售退货报表RToolStripMenuItem.Image = CType(resources.GetObject("销售退货报表RToolStripMenuItem.Image"), System.Drawing.Image)
        Me.销售退货报表RToolStripMenuItem.Name = "销售退货报表RToolStripMenuItem"
        Me.销售退货报表RToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.销售退货报表RToolStripMenuItem.Text = "销售退货报表(&R)"
        '
        '帮助HToolStripMenuItem
        '
        Me.帮助HToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.帮助HToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.关于AToolStripMenuItem, Me.如何注册ToolStripMenuItem})
        Me.帮助HToolStripMenuItem.Name = "帮助HToolStripMenuItem"
        Me.帮助HToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.帮助HToolStripMenuItem.Text = "帮助(&H)"
        '
        '关于AToolStripMenuItem
        '
        Me.关于AToolStripMenuItem.Name = "关于AToolStripMenuItem"
        Me.关于AToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.关于AToolStripMenuItem.Text = "关于(&A)"
        '
        '如何注册ToolStripMenuItem
        '
        Me.如何注册ToolStripMenuItem.Name = "如何注册ToolStripMenuItem"
        Me.如何注册ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.如何注册ToolStripMenuItem.Text = "注册(R)"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripMargin = New System.Windows.Forms.Padding(5, 2, 2, 2)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolAdd, Me.ToolEdit, Me.ToolDel, Me.ToolStripSeparator4, Me.ToolFind, Me.ToolStripButton26, Me.ToolDesign, Me.ToolStripSeparator5, Me.ToolSurplus, Me.ToolTimer, Me.ToolStripSeparator6, Me.ToolPrint, Me.ToolHelp, Me.ToolStripSeparator7, Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(792, 25)
        Me.ToolStrip2.TabIndex = 6
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolAdd
        '
        Me.ToolAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolAdd.Image = CType(resources.GetObject("ToolAdd.Image"), System.Drawing.Image)
        Me.ToolAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolAdd.Name = "ToolAdd"
        Me.ToolAdd.Size = New System.Drawing.Size(23, 22)
        Me.ToolAdd.Text = "ToolStripButton27"
        Me.ToolAdd.ToolTipText = "添加"
        '
        'ToolEdit
        '
        Me.ToolEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolEdit.Image = CType(resources.GetObject("ToolEdit.Image"), System.Drawing.Image)
        Me.ToolEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolEdit.Name = "ToolEdit"
        Me.ToolEdit.Size = New System.Drawing.Size(23, 22)
        Me.ToolEdit.Text = "ToolStripButton32"
        Me.ToolEdit.ToolTipText = "修改"
        '
        'ToolDel
        '
        Me.ToolDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolDel.Image = CType(resources.GetObject("ToolDel.Image"), System.Drawing.Image)
        Me.ToolDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolDel.Name = "ToolDel"
        Me.ToolDel.Size = New System.Drawing.Size(23, 22)
        Me.ToolDel.Text = "ToolStripButton28"
        Me.ToolDel.ToolTipText = "删除"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolFind
        '
        Me.ToolFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolFind.Image = CType(resources.GetObject("ToolFind.Image"), System.Drawing.Image)
        Me.ToolFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolFind.Name = "ToolFind"
        Me.ToolFind.Size = New System.Drawing.Size(23, 22)
        Me.ToolFind.Text = "查找"
        Me.ToolFind.ToolTipText = "查找"
        '
        'ToolStripButton26
        '
        Me.ToolStripButton26.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton26.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.会员ToolStripMenuItem1, Me.供应商ToolStripMenuItem1, Me.客户ToolStripMenuItem1, Me.车辆ToolStripMenuItem1})
        Me.ToolStripButton26.Image = CType(resources.GetObject("ToolStripButton26.Image"), System.Drawing.Image)
        Me.ToolStripButton26.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton26.Name = "ToolStripButton26"
        Me.ToolStripButton26.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripButton26.Text = "搜索"
        '
        '会员ToolStripMenuItem1
        '
        Me.会员ToolStripMenuItem1.Name = "会员ToolStripMenuItem1"
        Me.会员ToolStripMenuItem1.Size = New System.Drawing.Size(106, 22)
        Me.会员ToolStripMenuItem1.Text = "会员"
        '
        '供应商ToolStripMenuItem1
        '
        Me.供应商ToolStripMenuItem1.Name = "供应商ToolStripMenuItem1"
        Me.供应商ToolStripMenuItem1.Size = New System.Drawing.Size(106, 22)
        Me.供应商ToolStripMenuItem1.Text = "供应商"
        '
        '客户ToolStripMenuItem1
        '
        Me.客户ToolStripMenuItem1.Name = "客户ToolStripMenuItem1"
        Me.客户ToolStripMenuItem1.Size = New System.Drawing.Size(106, 22)
        Me.客户ToolStripMenuItem1.Text = "客户"
        '
        '车辆ToolStripMenuItem1
        '
        Me.车辆ToolStripMenuItem1.Name = "车辆ToolStripMenuItem1"
        Me.车辆ToolStripMenuItem1.Size = New System.Drawing.Size(106, 22)
        Me.车辆ToolStripMenuItem1.Text = "配件"
        '
        'ToolDesign
        '
        Me.ToolDesign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolDesign.Enabled = False
        Me.ToolDesign.Image = CType(resources.GetObject("ToolDesign.Image"), System.Drawing.Image)
        Me.ToolDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolDesign.Name = "ToolDesign"
        Me.ToolDesign.Size = New System.Drawing.Size(23, 22)
        Me.ToolDesign.Text = "系统设置"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolSurplus
        '
        Me.ToolSurplus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolSurplus.Image = CType(resources.GetObject("ToolSurplus.Image"), System.Drawing.Image)
        Me.ToolSurplus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSurplus.Name = "ToolSurplus"
        Me.ToolSurplus.Size = New System.Drawing.Size(23, 22)
        Me.ToolSurplus.Text = "库存"
        '
        'ToolTimer
        '
        Me.ToolTimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolTimer.Enabled = False
        Me.ToolTimer.Image = CType(resources.GetObject("ToolTimer.Image"), System.Drawing.Image)
        Me.ToolTimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolTimer.Name = "ToolTimer"
        Me.ToolTimer.Size = New System.Drawing.Size(23, 22)
        Me.ToolTimer.Text = "要事提醒"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolPrint
        '
        Me.ToolPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolPrint.Image = CType(resources.GetObject("ToolPrint.Image"), System.Drawing.Image)
        Me.ToolPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrint.Name = "ToolPrint"
        Me.ToolPrint.Size = New System.Drawing.Size(23, 22)
        Me.ToolPrint.Text = "打印报表"
        Me.ToolPrint.ToolTipText = "打印"
        '
        'ToolHelp
        '
        Me.ToolHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolHelp.Image = CType(resources.GetObject("ToolHelp.Image"), System.Drawing.Image)
        Me.ToolHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolHelp.Name = "ToolHelp"
        Me.ToolHelp.Size = New System.Drawing.Size(23, 22)
        Me.ToolHelp.Text = "帮助"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator7.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "备份数据"
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.ToolTipText = "恢复数据"
        Me.ToolStripButton2.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Tools4)
        Me.Panel1.Controls.Add(Me.Tools3)
        Me.Panel1.Controls.Add(Me.Tools2)
        Me.Panel1.Controls.Add(Me.Tools1)
        Me.Panel1.Controls.Add(Me.ToolStrip10)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(152, 517)
        Me.Panel1.TabIndex = 106
        '
        'Tools4
        '
        Me.Tools4.Image1 = CType(resources.GetObject("Tools4.Image1"), System.Drawing.Image)
        Me.Tools4.Image2 = CType(resources.GetObject("Tools4.Image2"), System.Drawing.Image)
        Me.Tools4.Image3 = CType(resources.GetObject("Tools4.Image3"), System.Drawing.Image)
        Me.Tools4.Image4 = CType(resources.GetObject("Tools4.Image4"), System.Drawing.Image)
        Me.Tools4.IsRoll = True
        Me.Tools4.Location = New System.Drawing.Point(0, 494)
        Me.Tools4.Name = "Tools4"
        Me.Tools4.RollSpeed = 6
        Me.Tools4.Size = New System.Drawing.Size(143, 148)
        Me.Tools4.TabIndex = 108
        Me.Tools4.Text1 = "数据备份"
        Me.Tools4.Text2 = "数据恢复"
        Me.Tools4.Text3 = "路径设置"
        Me.Tools4.Text4 = "安全退出"
        Me.Tools4.TitleCaption = "详细　　　　"
        Me.Tools4.TitleImage = CType(resources.GetObject("Tools4.TitleImage"), System.Drawing.Image)
        '
        'Tools3
        '
        Me.Tools3.Image1 = CType(resources.GetObject("Tools3.Image1"), System.Drawing.Image)
        Me.Tools3.Image2 = CType(resources.GetObject("Tools3.Image2"), System.Drawing.Image)
        Me.Tools3.Image3 = CType(resources.GetObject("Tools3.Image3"), System.Drawing.Image)
        Me.Tools3.Image4 = CType(resources.GetObject("Tools3.Image4"), System.Drawing.Image)
        Me.Tools3.IsRoll = True
        Me.Tools3.Location = New System.Drawing.Point(0, 337)
        Me.Tools3.Name = "Tools3"
        Me.Tools3.RollSpeed = 6
        Me.Tools3.Size = New System.Drawing.Size(143, 148)
        Me.Tools3.TabIndex = 109
        Me.Tools3.Text1 = "如何操作"
        Me.Tools3.Text2 = "使用流程"
        Me.Tools3.Text3 = "技术支持"
        Me.Tools3.Text4 = "产品注册"
        Me.Tools3.TitleCaption = "帮助　　　　"
        Me.Tools3.TitleImage = CType(resources.GetObject("Tools3.TitleImage"), System.Drawing.Image)
        '
        'Tools2
        '
        Me.Tools2.Image1 = CType(resources.GetObject("Tools2.Image1"), System.Drawing.Image)
        Me.Tools2.Image2 = CType(resources.GetObject("Tools2.Image2"), System.Drawing.Image)
        Me.Tools2.Image3 = CType(resources.GetObject("Tools2.Image3"), System.Drawing.Image)
        Me.Tools2.Image4 = CType(resources.GetObject("Tools2.Image4"), System.Drawing.Image)
        Me.Tools2.IsRoll = True
        Me.Tools2.Location = New System.Drawing.Point(0, 180)
        Me.Tools2.Name = "Tools2"
        Me.Tools2.RollSpeed = 6
        Me.Tools2.Size = New System.Drawing.Size(143, 148)
        Me.Tools2.TabIndex = 106
        Me.Tools2.Text1 = "审核数据"
        Me.Tools2.Text2 = "刷新数据"
        Me.Tools2.Text3 = "客户订单"
        Me.Tools2.Text4 = "打印输出"
        Me.Tools2.TitleCaption = "辅助功能　　"
        Me.Tools2.TitleImage = CType(resources.GetObject("Tools2.TitleImage"), System.Drawing.Image)
        '
        'Tools1
        '
        Me.Tools1.Image1 = CType(resources.GetObject("Tools1.Image1"), System.Drawing.Image)
        Me.Tools1.Image2 = CType(resources.GetObject("Tools1.Image2"), System.Drawing.Image)
        Me.Tools1.Image3 = CType(resources.GetObject("Tools1.Image3"), System.Drawing.Image)
        Me.Tools1.Image4 = CType(resources.GetObject("Tools1.Image4"), System.Drawing.Image)
        Me.Tools1.IsRoll = True
        Me.Tools1.Location = New System.Drawing.Point(0, 23)
        Me.Tools1.Name = "Tools1"
        Me.Tools1.RollSpeed = 6
        Me.Tools1.Size = New System.Drawing.Size(143, 148)
        Me.Tools1.TabIndex = 105
        Me.Tools1.TabStop = False
        Me.Tools1.Text1 = "新增记录"
        Me.Tools1.Text2 = "修改记录"
        Me.Tools1.Text3 = "删除记录"
        Me.Tools1.Text4 = "查找记录"
        Me.Tools1.TitleCaption = "常用操作　　"
        Me.Tools1.TitleImage = CType(resources.GetObject("Tools1.TitleImage"), System.Drawing.Image)
        '
        'ToolStrip10
        '
        Me.ToolStrip10.AutoSize = False
        Me.ToolStrip10.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip10.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip10.Location = New System.Drawing.Point(0, -2)
        Me.ToolStrip10.Name = "ToolStrip10"
        Me.ToolStrip10.Size = New System.Drawing.Size(152, 610)
        Me.ToolStrip10.TabIndex = 104
        Me.ToolStrip10.Text = "ToolStrip10"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 600
        '
        '库存管理WToolStripMenuItem
        '
        Me.库存管理WToolStripMenuItem.Name = "库存管理WToolStripMenuItem"
        Me.库存管理WToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        Me.库存管理WToolStripMenuItem.Text = "库存管理(&W)"
        '
        '库存CToolStripMenuItem
        '
        Me.库存CToolStripMenuItem.Name = "库存CToolStripMenuItem"
        Me.库存CToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.库存CToolStripMenuItem.Text = "库存统计(&C)"
        '
        'MainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "cylalin"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Public WithEvents ToolAdd As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolEdit As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolDel As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolFind As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripButton26 As System.Windows.Forms.ToolStripSplitButton
    Public WithEvents 会员ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 供应商ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 客户ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 车辆ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolDesign As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolSurplus As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolTimer As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolPrint As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolHelp As System.Windows.Forms.ToolStripButton
    Public WithEvents 其它收支OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 供应商档案ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents 采购排行SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 采购查找FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 关于AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 如何注册ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 配件档案ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Public WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Public WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 销售管理SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 辅助管理AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 报表管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 帮助HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 配件采购CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 配件订单OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 配件退货BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 配件销售SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 配件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 客户退货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 因定信息UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 客户分类ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员分类ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 供应商分类ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 退出EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 车型ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售排行榜SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售单查找FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 员工档案报表EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 客户档案报表GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员档案报表MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 配件档案报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 供应商档案ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 配件采购记录报表BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 配件采购订单报表OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 配件退货记录报表RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 销售记录报表SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售订单报表OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售退货报表RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Tools4 As Lordania.Tools
    Friend WithEvents Tools3 As Lordania.Tools
    Friend WithEvents Tools2 As Lordania.Tools
    Friend WithEvents Tools1 As Lordania.Tools
    Friend WithEvents ToolStrip10 As System.Windows.Forms.ToolStrip
    Friend WithEvents BackUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents 财务管理MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 财务ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 今日财务TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 库存CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存管理WToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
