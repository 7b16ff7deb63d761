''' <summary>
''' Lists materials ranked by total sales amount in ListView1, built from grouped sales-record rows.
''' On Load and Activated the form hands its menu items, Timer1 and ListView1 to MainFrm and sets
''' the toolbar buttons. On FormClosed it clears those references and disables the buttons. The
''' refresh item only enables Timer1; the next tick turns the timer off and runs FillData.
''' </summary>
Public Class SaleSorted
    '定义操作数据库的实例
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    '自定义过程
    Sub FillData()
        ' Groups by material number and name and sums quantity and amount, so the first row
        ' returned has the largest sales total; the four columns are number, name, quantity sum
        ' and amount sum.
        Dim sql As String = "select 材料编号,材料名称,sum(数量), sum(金额) from 销售记录材料  Group by 材料编号,材料名称 order by sum(金额) Desc"
        Try
            Dim cn As New System.Data.OleDb.OleDbDataAdapter(sql, Access.Connection.Connect)
            Dim ds As New DataSet
            cn.Fill(ds)
            ' Clearing first makes each refresh replace the list instead of appending; a failure
            ' after this point leaves it partly filled.
            ListView1.Items.Clear()
            Dim i As Integer
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Dim a As String = Trim(ds.Tables(0).Rows(i).Item(0))
                ' The trimmed material number becomes the item text, and the row index i is passed
                ' as the image index.
                Dim itm As New ListViewItem(a, i)
                Dim j As Integer
                ' Starts at 1 because column 0 is already the item text; appending "" turns a
                ' DBNull value into an empty string before the numeric test.
                For j = 1 To ds.Tables(0).Columns.Count - 1
                    If IsNumeric(Trim(ds.Tables(0).Rows(i).Item(j) & "")) Then
                        itm.SubItems.Add(ds.Tables(0).Rows(i).Item(j) & "")
                    Else
                        itm.SubItems.Add(Trim(ds.Tables(0).Rows(i).Item(j) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {itm})
            Next
        Catch ex As Exception
            ' Any failure in the query, fill or loop shows this same message.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")

        End Try
    End Sub

    ''' <summary>
    ''' Repeats the Load wiring so that reactivating this form points MainFrm back at its own
    ''' controls.
    ''' </summary>
    Private Sub SaleSorted_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '连接主窗体上ToolStrip控件
        MainFrm.ToolMenuAdd = 添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = 修改EToolStripMenuItem
        MainFrm.ToolMenuDel = 删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = 详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = 打印PToolStripMenuItem
        MainFrm.ToolMenuFind = 查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = 刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Timer1
        MainFrm.ToolMenuListView = ListView1
        MainFrm.ToolAdd.Enabled = False
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = True
        MainFrm.ToolPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Setting the references to Nothing stops MainFrm from acting on this closed form's controls.
    ''' </summary>
    Private Sub SaleSorted_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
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

    Private Sub SaleSorted_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '连接主窗体上ToolStrip控件
        MainFrm.ToolMenuAdd = 添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = 修改EToolStripMenuItem
        MainFrm.ToolMenuDel = 删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = 详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = 打印PToolStripMenuItem
        MainFrm.ToolMenuFind = 查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = 刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Timer1
        MainFrm.ToolMenuListView = ListView1
        MainFrm.ToolAdd.Enabled = False
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = True
        MainFrm.ToolPrint.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turning the timer off first makes each refresh click load the data once.
        Timer1.Enabled = False
        FillData()
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        Timer1.Enabled = True
    End Sub
End Class
