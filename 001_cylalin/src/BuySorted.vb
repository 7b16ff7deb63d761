' Shows each purchased part's total quantity and total spending, largest spending first, in
' ListView1. Loading runs only from Timer1's tick, so both the first fill and every refresh go
' through the timer. On load and each time it is activated, the form hands its menu items, timer
' and list view to shared fields on MainFrm and sets which toolbar buttons are enabled. On close
' it clears those fields and disables the buttons. Printing opens a separate PrintBuySorted form.
Imports System.Data.OleDb
Public Class BuySorted
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    Public Sub FillData()
        Dim sqlstr As String
        ' Rows sharing a part number and name collapse into one, e.g. two purchases of 100 and 50
        ' become a single row with total 150, so column 0 is the key and columns 1 to 3 are name,
        ' quantity sum and amount sum.
        sqlstr = "select 配件编号,配件名称,sum(数量),sum(总额)  from 采购配件材料 " & _
                    " Group by 配件编号,配件名称 order by sum(总额) Desc"
        Try
            Dim load1 As New OleDbDataAdapter(sqlstr, Access.Connection.Connect)
            Dim Ds As New DataSet
            load1.Fill(Ds)
            ' Clearing before the loop means a reload replaces rows rather than appending. If an
            ' exception occurs partway through, rows added so far stay in the list.
            ListView1.Items.Clear()
            Dim count_Row As Integer
            Dim count_Col As Integer
            Dim MyItem As ListViewItem
            For count_Row = 0 To Ds.Tables(0).Rows.Count - 1
                Dim keystr As String = Trim(Ds.Tables(0).Rows(count_Row).Item(0))
                ' The second argument is an image index, set to the row number.
                MyItem = New ListViewItem(keystr, count_Row)
                For count_Col = 1 To Ds.Tables(0).Columns.Count - 1
                    ' Appending "" turns DBNull into an empty string, which IsNumeric rejects, so
                    ' a null sum takes the Else branch and shows as blank. A sum of 12.5 passes
                    ' and is added through CDbl.
                    If Ds.Tables(0).Columns(count_Col).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(Ds.Tables(0).Rows(count_Row).Item(count_Col) & "")) Then
                        MyItem.SubItems.Add(CDbl(Ds.Tables(0).Rows(count_Row).Item(count_Col) & ""))
                    Else
                        MyItem.SubItems.Add(Trim(Ds.Tables(0).Rows(count_Row).Item(count_Col) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {MyItem})
            Next
        Catch ex As Exception
            ' Any failure, from the connection, the query or a row conversion, ends in this same
            ' message.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub
    ''' <summary>
    ''' Timer1 starts enabled, so the first tick switches itself off and fills the list once
    ''' after the form is shown. Refresh turns it back on, so reloading runs on the next tick rather
    ''' than inside the click.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        FillData()
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        ' Only re-arms the timer; the reload itself happens in Timer1_Tick.
        Timer1.Enabled = True
    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        ' Each click creates and shows a new report form.
        Dim BuySortedReport As New PrintBuySorted
        BuySortedReport.Show()
    End Sub

    Private Sub BuySorted_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Repeating the registration on every activation makes MainFrm's shared references point
        ' at this form's controls again whenever it regains focus.
        MainFrm.ToolMenuAdd = 添加AToolStripMenuItem
        MainFrm.ToolMenuEdit = 修改EToolStripMenuItem
        MainFrm.ToolMenuDel = 删除DToolStripMenuItem
        MainFrm.ToolMenuDetailed = 详细XToolStripMenuItem
        MainFrm.ToolMenuPrint = 打印PToolStripMenuItem
        MainFrm.ToolMenuFind = 查找FToolStripMenuItem
        MainFrm.ToolMenuReFresh = 刷新RToolStripMenuItem
        MainFrm.ToolMenuTimer = Timer1
        MainFrm.ToolMenuListView = ListView1
        ' This view exposes only find and print, so the add, delete and edit toolbar buttons stay
        ' off.
        MainFrm.ToolAdd.Enabled = False
        MainFrm.ToolDel.Enabled = False
        MainFrm.ToolEdit.Enabled = False
        MainFrm.ToolFind.Enabled = True
        MainFrm.ToolPrint.Enabled = True
    End Sub

    Private Sub BuySorted_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Setting the fields to Nothing stops MainFrm from holding this closed form's controls.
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

    Private Sub BuySorted_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load performs the same registration as Activated, so MainFrm is wired up before the
        ' first activation.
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
End Class
