' Shows the member-card records of the 会员信息 table in ListView1 and the selected card's fields in
' the form's detail controls. It opens MemberEdit, MemberFind and PrintMember for the other tasks.
' While the form is loaded or active, it hands its menu items, Timer1 and ListView1 to MainFrm and
' sets which MainFrm toolbar buttons are enabled. Reloads are deferred: handlers enable Timer1,
' and its first tick turns it off and calls FillData.
Imports Wuming
Public Class MemberCard
    Private OperatData As New Operation(Access.Connection.Connect)
    ''' <summary>
    ''' Rebuilds the list from a fresh DataSet. If Fill throws, Clear has not run yet, so the old
    ''' rows stay and only the message box appears.
    ''' </summary>
    Public Sub FillData()
        Dim SqlStr As String
        SqlStr = "select 卡号,卡类型,客户名称,发卡日期,卡余额 ,折扣,状态,备注 from 会员信息"
        Try
            Dim myAdapter As New OleDb.OleDbDataAdapter(SqlStr, Access.Connection.Connect)
            Dim myDataSet As New DataSet
            myAdapter.Fill(myDataSet)
            ListView1.Items.Clear()
            For i As Integer = 0 To myDataSet.Tables(0).Rows.Count - 1
                Dim Dt As String
                ' The first column, the card number, becomes the item text, and the row index i is
                ' passed as the image index.
                Dt = Trim(myDataSet.Tables(0).Rows(i).Item(0))
                Dim Listvi As New ListViewItem(Dt, i)
                For j As Integer = 1 To myDataSet.Tables(0).Columns.Count - 1
                    ' A value is shown as a number only when its column is not a string type and
                    ' its text is numeric. A DBNull value becomes "" through the & "" append,
                    ' fails IsNumeric and is added as an empty string.
                    If myDataSet.Tables(0).Columns(j).DataType IsNot GetType(String) AndAlso IsNumeric(Trim((myDataSet.Tables(0).Rows(i).Item(j) & ""))) Then
                        ' Passing the value through CDbl normalises its text. For example, a
                        ' stored balance of 100.50 is shown as "100.5".
                        Listvi.SubItems.Add(CDbl(myDataSet.Tables(0).Rows(i).Item(j) & ""))
                    Else
                        Listvi.SubItems.Add(Trim((myDataSet.Tables(0).Rows(i).Item(j) & "")))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {Listvi})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub

    ''' <summary>
    ''' Timer1 acts as a one-shot reload trigger. Disabling it first means FillData runs once for
    ''' each time the timer is enabled.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        FillData()
    End Sub

    ''' <summary>
    ''' Repeats the Load wiring so that MainFrm points at this form's controls again whenever this
    ''' form becomes active. Delete and edit start disabled because they need a selection.
    ''' </summary>
    Private Sub MemberCard_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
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
    ''' Clears every reference handed to MainFrm and disables its buttons, so they no longer point
    ''' at this closed form.
    ''' </summary>
    Private Sub MemberCard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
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
    ''' Gives the last column whatever width the other columns leave. For example, with ListView1
    ''' 800 wide and the other columns totalling 600, the last column gets 800 - 600 - 20 = 180.
    ''' </summary>
    Private Sub MemberCard_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '根据窗口大小，自动调整列表框宽度
        Dim Valen As Integer = 0
        For j As Integer = 0 To ListView1.Columns.Count - 2
            Valen = Valen + ListView1.Columns(j).Width
        Next
        ListView1.Columns(ListView1.Columns.Count - 1).Width = ListView1.Width - Valen - 20
    End Sub

    Private Sub MemberCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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

    Private Sub 添加AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加AToolStripMenuItem.Click
        Dim MC As New MemberEdit()
        ' A new card number is "M-" followed by the value from Access.GetTempID.
        MC.MemberCard.Text = "M-" & Access.GetTempID()
        MC.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Fills a new MemberEdit with the focused card's record. IsAddRecord = False and KeyString
    ''' hold the original card number for that dialog.
    ''' </summary>
    Private Sub 修改EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改EToolStripMenuItem.Click
        Dim MC As New MemberEdit()
        ' Single quotes in the card number are doubled so that the value stays inside the SQL
        ' string literal.
        Dim XC_Card_SelectStr As String = "select 卡号,卡类型,客户编号,客户名称,发卡日期,身份证号,电话,地址,折扣,状态,卡余额,备注 from 会员信息 Where 卡号='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
        Dim data As OleDb.OleDbDataReader = OperatData.GetRecords(XC_Card_SelectStr)
        If data.Read Then
            MC.MemberCard.Text = data("卡号")
            MC.GuestID.Text = data("客户编号")
            MC.GuestName.Text = data("客户名称")
            MC.DTIssueCard.Text = data("发卡日期")
            MC.IDCard.Text = data("身份证号")
            MC.Phone.Text = data("电话") & ""
            MC.Address.Text = data("地址") & ""
            MC.Discount.Text = data("折扣") & ""
            MC.Appearance.Text = data("状态") & ""
            MC.SurplusValue.Text = data("卡余额") & ""
            MC.Explain.Text = data("备注") & ""
            ' The stored card type is added as a combo item so that setting Text on the next line
            ' matches an entry.
            MC.CmbCardType.Items.Add(data("卡类型") & "")
            MC.CmbCardType.Text = data("卡类型") & ""
            MC.IsAddRecord = False
            MC.KeyString = data("卡号")
        End If
        ' The reader is closed before the modal dialog opens, so it is not held while the user
        ' edits.
        data.Close()
        MC.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Loads the focused card into the detail controls on this form. KeyUp reuses this handler, so
    ''' moving through the list with the keyboard updates the details too.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        If ListView1.SelectedItems.Count > 0 Then
            Dim XC_Card_SelectStr As String = "select 卡号,卡类型,客户编号,客户名称,发卡日期,身份证号,电话,地址,折扣,状态,卡余额,备注 from 会员信息 Where 卡号='" & Replace(Trim(ListView1.FocusedItem.Text & ""), "'", "''") & "'"
            Dim data As OleDb.OleDbDataReader = OperatData.GetRecords(XC_Card_SelectStr)
            If data.Read Then
                MemberID.Text = data("卡号")
                GuestID.Text = data("客户编号")
                GuestName.Text = data("客户名称")
                DTIssueCard.Text = data("发卡日期")
                IDCard.Text = data("身份证号")
                Phone.Text = data("电话") & ""
                Address.Text = data("地址") & ""
                Discount.Text = data("折扣") & ""
                Appearance.Text = data("状态") & ""
                SurplusValue.Text = data("卡余额") & ""
                Explain.Text = data("备注") & ""
                ' Unlike the edit dialog, this combo lives as long as the form and is refilled on
                ' every click, so the Contains check stops duplicate type entries.
                If Not CmbCardType.Items.Contains(data("卡类型") & "") Then CmbCardType.Items.Add(data("卡类型") & "")
                CmbCardType.Text = data("卡类型") & ""
            End If
            data.Close()
        End If
    End Sub

    ''' <summary>
    ''' On a right click, context items 1, 2 and 4 follow the selection state. On any button,
    ''' MainFrm's delete and edit buttons follow it too.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedItems.Count > 0 Then
                ContextMenuStrip1.Items.Item(1).Enabled = True
                ContextMenuStrip1.Items.Item(2).Enabled = True
                ContextMenuStrip1.Items.Item(4).Enabled = True
            Else
                ContextMenuStrip1.Items.Item(1).Enabled = False
                ContextMenuStrip1.Items.Item(2).Enabled = False
                ContextMenuStrip1.Items.Item(4).Enabled = False
            End If
        End If
        If ListView1.SelectedItems.Count > 0 Then
            MainFrm.ToolDel.Enabled = True
            MainFrm.ToolEdit.Enabled = True
        Else
            MainFrm.ToolDel.Enabled = False
            MainFrm.ToolEdit.Enabled = False
        End If
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        If MsgBox("确认要删除这条记录吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "删除") = vbYes Then
            Dim CardID As String
            CardID = Trim(ListView1.FocusedItem.Text & "")
            ' Success is judged by DeleteRecords returning a positive count. A count of zero, such
            ' as when the row is already gone, takes the failure message branch.
            If OperatData.DeleteRecords("delete * from 会员信息 where 卡号='" & Replace(CardID, "'", "''") & "'") > 0 Then
                ' The deleted row was the focused one, so delete and edit are turned off until
                ' another row is selected. Timer1 then reloads the list.
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Timer1.Enabled = True
            Else
                MsgBox("无法删除记录！", MsgBoxStyle.Information, "删除")
            End If
        End If
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Refresh only enables the timer. The reload itself happens in Timer1_Tick.
        Timer1.Enabled = True
    End Sub

    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click
        Dim MF As New MemberFind()
        MF.ShowDialog()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            ' Item 1 is enabled before PerformClick because a disabled ToolStripItem ignores
            ' PerformClick. This applies when no right-click has yet enabled it.
            ContextMenuStrip1.Items.Item(1).Enabled = True
            ContextMenuStrip1.Items.Item(1).PerformClick()
        End If
    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Dim MC As New PrintMember()
        MC.Show()
    End Sub

    ''' <summary>
    ''' Mirrors a mouse click for key presses, so arrow-key moves refresh the detail controls.
    ''' </summary>
    Private Sub ListView1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        ListView1_Click(sender, e)
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
    End Sub

End Class
