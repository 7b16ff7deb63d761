' A customer list form that borrows MainFrm's shared toolbar slots while it is open. It hands
' MainFrm its own menu items, timer and list view, and hands them back on close. The list is
' filled only by FillData, and the only caller here is Timer1's tick. Refresh and a successful
' delete reload the list by enabling the timer. Clicking a row, or releasing a key in the list,
' looks up that customer's full record by its key and copies it into the detail controls. Edit and
' add open a GuestEdit dialog, prefilled for an edit or with a fresh "G-" ID for an add.
Imports System.Data.OleDb
Imports Wuming
Public Class guest
    ''' <summary>
    ''' Used by the click, edit and delete handlers for reader queries and deletes. FillData instead
    ''' opens its own adapter on the same Access.Connection.Connect.
    ''' </summary>
    Dim OperatData As New Operation(Access.Connection.Connect)   ''全局数据库连接！
    ''' <summary>
    ''' Runs every time the form gains focus, so MainFrm's toolbar always targets the active child
    ''' form. Delete and Edit start disabled until a row is selected, which MouseUp tracks.
    ''' </summary>
    Private Sub guest_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        MainFrm.ToolMenuAdd = 添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = 修改EToolStripMenuItem
        MainFrm.ToolMenuDel = 删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = 详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = 打印PToolStripMenuItem
        MainFrm.ToolMenuFind = 查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = 刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Timer1
        MainFrm.ToolMenuListView = ListView1
        MainFrm.ToolAdd.Enabled = True
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = True
        MainFrm.ToolPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears every reference MainFrm holds to this form and disables all five toolbar buttons, so
    ''' nothing reaches a closed form's controls.
    ''' </summary>
    Private Sub guest_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainFrm.ToolMenuAdd = Nothing
        MainFrm.ToolMenuEdit = Nothing
        MainFrm.ToolMenuDel = Nothing
        MainFrm.ToolMenuDetailed = Nothing
        MainFrm.ToolMenuPrint = Nothing
        MainFrm.ToolMenuFind = Nothing
        MainFrm.ToolMenuReFresh = Nothing
        MainFrm.ToolMenuTimer = Nothing
        MainFrm.ToolMenuListView = Nothing
        MainFrm.ToolAdd.Enabled = False
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = False
        MainFrm.ToolPrint.Enabled = False
    End Sub

    ''' <summary>
    ''' Does the same registration as Activated.
    ''' </summary>
    Private Sub guest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrm.ToolMenuAdd = 添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = 修改EToolStripMenuItem
        MainFrm.ToolMenuDel = 删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = 详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = 打印PToolStripMenuItem
        MainFrm.ToolMenuFind = 查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = 刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Timer1
        MainFrm.ToolMenuListView = ListView1
        MainFrm.ToolAdd.Enabled = True
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = True
        MainFrm.ToolPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch: one item per customer row, with the key column as the item
    ''' text and the other seven columns as subitems. Any exception shows a message and leaves
    ''' whatever rows were already added.
    ''' </summary>
    Sub FillData()
        Dim s As String
        s = "select 客户编号,客户名称,客户类型,联系人 ,电话,手机,传真,备注 from 客户信息"
        Try
            Dim da As New OleDbDataAdapter(s, Access.Connection.Connect)
            Dim ds As New DataSet
            da.Fill(ds)
            Dim i, j As Integer
            Dim CodeKey As String
            Dim lv As ListViewItem
            ListView1.Items.Clear()
            For i = 0 To ds.Tables(0).Rows.Count - 1
                CodeKey = Trim(ds.Tables(0).Rows(i)(0))
                ' The row index i is passed as the item's image index.
                lv = New ListViewItem(CodeKey, i)
                For j = 1 To ds.Tables(0).Columns.Count - 1
                    ' Column 5 is 手机 in the select list, and it is always trimmed.
                    If j = 5 Then ''不用判断是否数据
                        lv.SubItems.Add(Trim(ds.Tables(0).Rows(i)(j) & ""))
                    Else
                        ' Appending "" turns DBNull into an empty string. Values that look numeric
                        ' after trimming are added untrimmed, so " 123 " is stored as " 123 ",
                        ' while "abc " becomes "abc".
                        If IsNumeric(Trim(ds.Tables(0).Rows(i)(j) & "")) Then
                            lv.SubItems.Add(ds.Tables(0).Rows(i)(j) & "")
                        Else
                            lv.SubItems.Add(Trim(ds.Tables(0).Rows(i)(j) & ""))
                        End If
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {lv})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    ''' <summary>
    ''' Turning the timer off first makes it one-shot, so each enable causes exactly one reload.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        FillData()
    End Sub

    ''' <summary>
    ''' Stretches the last column over the remaining width, less 20. For example, a list 600 wide
    ''' whose other columns total 400 gets a last column of 180. This assumes at least one column
    ''' exists.
    ''' </summary>
    Private Sub guest_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim i As Integer = 0
        Dim LwNow As Integer = 0

        For i = 0 To ListView1.Columns.Count - 2
            LwNow += ListView1.Columns(i).Width
        Next
        ListView1.Columns(ListView1.Columns.Count - 1).Width = ListView1.Width - LwNow - 20
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        Dim Str As String
        If ListView1.SelectedItems.Count >= 1 Then
            ' Uses the focused item's key and doubles any single quotes so the value stays inside
            ' the SQL literal. This detail query reads 18 columns, where the list shows 8.
            Str = "select 客户编号,客户名称,客户类型,联系人,电话,手机,传真,邮编,Email,网址,税号,银行帐号,开户行,所属地区,地址,备注,卡号,生日 from 客户信息 Where 客户编号='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
            Dim AdapterRead As OleDbDataReader = OperatData.GetRecords(Str)
            ' If no row matches, the detail controls keep the previous customer's values.
            If AdapterRead.Read Then
                GuestID.Text = AdapterRead("客户编号") & ""
                GuestName.Text = AdapterRead("客户名称") & ""
                CmbGuestType.Text = AdapterRead("客户类型") & ""
                ConnectMan.Text = AdapterRead("联系人") & ""
                Phone.Text = AdapterRead("电话") & ""
                MovePhone.Text = AdapterRead("手机") & ""
                Fax.Text = AdapterRead("传真") & ""
                PostCode.Text = AdapterRead("邮编") & ""
                Email.Text = AdapterRead("Email") & ""
                NetAddress.Text = AdapterRead("网址") & ""
                TaxLaw.Text = AdapterRead("税号") & ""
                BankID.Text = AdapterRead("银行帐号") & ""
                OpenBank.Text = AdapterRead("开户行") & ""
                BelongTo.Text = AdapterRead("所属地区") & ""
                Address.Text = AdapterRead("地址") & ""
                Explain.Text = AdapterRead("备注") & ""
                MemberID.Text = AdapterRead("卡号") & ""
                DTBrithday.Text = AdapterRead("生日") & ""
            End If
            AdapterRead.Close()
        End If
    End Sub

    ''' <summary>
    ''' The context items are addressed by position (1, 2, 4, 8), so reordering the menu in the
    ''' designer changes which items this toggles.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If e.Button = MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                ContextMenuStrip1.Items(1).Enabled = True   ''修改
                ContextMenuStrip1.Items(2).Enabled = True   ''删除
                ContextMenuStrip1.Items(4).Enabled = True   ''详细
                ContextMenuStrip1.Items(8).Enabled = True   ''添加车辆
            Else
                ContextMenuStrip1.Items(1).Enabled = False   ''修改
                ContextMenuStrip1.Items(2).Enabled = False   ''删除
                ContextMenuStrip1.Items(4).Enabled = False   ''详细
                ContextMenuStrip1.Items(8).Enabled = False   ''添加车辆
            End If
        End If
        ' On any mouse button, the toolbar's Delete and Edit follow whether a row is selected.
        If ListView1.SelectedItems.Count > 0 Then
            MainFrm.ToolDel.Enabled = True
            MainFrm.ToolEdit.Enabled = True
        Else
            MainFrm.ToolDel.Enabled = False
            MainFrm.ToolEdit.Enabled = False
        End If
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        ' Deletes by the focused item's key, not by SelectedItems.
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim GuestCode As String
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "删除") = MsgBoxResult.Yes Then
            GuestCode = Trim(ListView1.FocusedItem.Text & "")
            ' A delete counts as successful only if at least one row was affected. The list is
            ' then reloaded on the next timer tick, and Delete and Edit are disabled because the
            ' selection is gone.
            If (OperatData.DeleteRecords("delete * from 客户信息 where 客户编号='" & Replace(GuestCode, "'", "''") & "'") > 0) Then
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the same 18 columns into a new GuestEdit. IsAddRecord is set to False and KeyString to
    ''' the original key so the dialog treats the save as an edit of that key. If no row is found,
    ''' the dialog opens without those values.
    ''' </summary>
    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        Dim objguest As New GuestEdit
        Dim Str As String
        Str = "select 客户编号,客户名称,客户类型,联系人,电话,手机,传真,邮编,Email,网址,税号,银行帐号,开户行,所属地区,地址,备注,卡号,生日 from 客户信息 Where 客户编号='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Dim AdapterRead As OleDbDataReader = OperatData.GetRecords(Str)
        If AdapterRead.Read Then
            objguest.GuestID.Text = AdapterRead("客户编号") & ""
            objguest.GuestName.Text = AdapterRead("客户名称") & ""
            objguest.CmbGuestType.Text = AdapterRead("客户类型") & ""
            objguest.ConnectMan.Text = AdapterRead("联系人") & ""
            objguest.Phone.Text = AdapterRead("电话") & ""
            objguest.MovePhone.Text = AdapterRead("手机") & ""
            objguest.Fax.Text = AdapterRead("传真") & ""
            objguest.PostCode.Text = AdapterRead("邮编") & ""
            objguest.Email.Text = AdapterRead("Email") & ""
            objguest.NetAddress.Text = AdapterRead("网址") & ""
            objguest.TaxLaw.Text = AdapterRead("税号") & ""
            objguest.BankID.Text = AdapterRead("银行帐号") & ""
            objguest.OpenBank.Text = AdapterRead("开户行") & ""
            objguest.BelongTo.Text = AdapterRead("所属地区") & ""
            objguest.Address.Text = AdapterRead("地址") & ""
            objguest.Explain.Text = AdapterRead("备注") & ""
            objguest.MemberID.Text = AdapterRead("卡号") & ""
            objguest.DTBrithday.Text = AdapterRead("生日") & ""
            objguest.IsAddRecord = False
            objguest.KeyString = AdapterRead("客户编号") & ""
        End If
        AdapterRead.Close()
        objguest.ShowDialog()
    End Sub

    ''' <summary>
    ''' A new customer gets "G-" followed by Access.GetTempID() as its ID. Nothing else is
    ''' prefilled.
    ''' </summary>
    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        Dim objguest As New GuestEdit
        objguest.GuestID.Text = "G-" & Access.GetTempID()
        objguest.ShowDialog()
    End Sub

    ''' <summary>
    ''' Refresh only enables the timer, and the reload happens on the next tick.
    ''' </summary>
    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' The find dialog is modal, while print at 227 opens non-modally.
    ''' </summary>
    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click
        Dim ObjFind As New GuestFind
        ObjFind.ShowDialog()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enables context item 1 (edit) before PerformClick, because a disabled ToolStripItem ignores
    ''' PerformClick.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Items(1).Enabled = True
            ContextMenuStrip1.Items(1).PerformClick()
        End If
    End Sub
    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Dim objprint As New PrintGuest
        objprint.Show()
    End Sub

    Private Sub 添加车辆CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加车辆CToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Reusing the click handler lets arrow-key navigation update the detail controls.
    ''' </summary>
    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        ListView1_Click(sender, e)
    End Sub
End Class
