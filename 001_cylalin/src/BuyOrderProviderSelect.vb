' A supplier picker form. A timer tick that fires once loads every supplier row (ID, name, type,
' remarks) into ListView1. ButSelect is enabled only while a row is selected. Clicking it copies
' the focused row's ID and name into BuyOrderTargetForm, then closes the form.
Imports System.Data.OleDb
Imports Wuming
Public Class BuyOrderProviderSelect

    Private OperatData As New Operation(Connection.Connect)

    Public Sub FillData()
        Dim strsql As String = "select 供应商编号,供应商名称,供应商类型,备注 from 供应商信息"
        Try
            Dim adapter As New OleDb.OleDbDataAdapter(strsql, Connection.Connect)
            Dim ds As New DataSet
            adapter.Fill(ds)
            Dim lvi As ListViewItem
            ListView1.Items.Clear()
            Dim strInfo As String
            ' The first column becomes each item's text and the remaining columns become subitems
            ' in query order. The row index is also passed as the item's image index.
            For row As Integer = 0 To ds.Tables(0).Rows.Count - 1
                strInfo = Trim(ds.Tables(0).Rows(row).Item(0))
                lvi = New ListViewItem(strInfo, row)
                For col As Integer = 1 To ds.Tables(0).Columns.Count - 1
                    ' Appending "" turns DBNull into an empty string. Numeric text from non-string
                    ' columns goes through CDbl, so a stored 5.00 is shown as "5".
                    If ds.Tables(0).Columns(col).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(ds.Tables(0).Rows(row).Item(col) & "")) Then
                        lvi.SubItems.Add(CStr(CDbl(ds.Tables(0).Rows(row).Item(col) & "")))
                    Else
                        lvi.SubItems.Add(Trim(ds.Tables(0).Rows(row).Item(col) & ""))
                    End If
                Next
                ListView1.Items.AddRange(New ListViewItem() {lvi})
            Next row
        Catch exp As Exception
            ' Any failure, including one partway through the loop, shows the same message and
            ' leaves the rows added so far.
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try
    End Sub


    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off before loading, so the list is filled only once.
        Timer1.Enabled = False
        FillData()
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp

        If ListView1.SelectedItems.Count > 0 Then
            ButSelect.Enabled = True
        Else
            ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Taken together, the branches enable the button exactly when at least one item is
        ' selected.
        If ListView1.SelectedItems.Count > 0 And ButSelect.Enabled Then
        ElseIf ListView1.SelectedItems.Count > 0 And Not ButSelect.Enabled Then
            ButSelect.Enabled = True
        ElseIf ListView1.SelectedItems.Count <= 0 And ButSelect.Enabled Then
            ButSelect.Enabled = False
        Else
            ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ButSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSelect.Click
        ' The combo is rebuilt with its two fixed entries, then the chosen ID, which is also set
        ' as the shown text.
        BuyOrderTargetForm.CmbProviderID.Items.Clear()
        BuyOrderTargetForm.CmbProviderID.Items.Add("[浏览....]")
        BuyOrderTargetForm.CmbProviderID.Items.Add("[临时供应商]")
        BuyOrderTargetForm.CmbProviderID.Items.Add(ListView1.FocusedItem.SubItems(0).Text)
        BuyOrderTargetForm.CmbProviderID.Text = ListView1.FocusedItem.SubItems(0).Text
        BuyOrderTargetForm.ProviderName.Text = ListView1.FocusedItem.SubItems(1).Text

        Me.Close()
    End Sub

    Private Sub BuyOrderProviderSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shifts the form 150 pixels right and 50 up from where it opened.
        Me.Left = Me.Left + 150
        Me.Top = Me.Top - 50
    End Sub
End Class
