''' <summary>
''' Shows every supplier record (number, name, type, remarks) from the database in a list so the
''' user can pick one for the purchase form. A timer starts the first fill, and both selection
''' handlers keep the select button enabled only while a row is selected. Clicking the button copies
''' the chosen supplier's number and name into the purchase form and closes this one.
''' </summary>
Public Class BuyMaterialProviderForSelect

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Dim OperatData As Wuming.Operation = New Wuming.Operation(Access.Connection.Connect)
    Public Sub FillData()
        ' '调用FillDate函数，使数据集DataSet重新填充已更新数据.
        Dim SqlString As String = "select 供应商编号,供应商名称,供应商类型,备注 from 供应商信息"

        Try
            ' Any failure in the query or the row loop lands in the Catch below and is reported as
            ' a database that cannot be opened; rows already added stay in the list.
            Dim Ada As System.Data.OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(SqlString, Access.Connection.Connect)
            Dim Dset As DataSet = New DataSet
            Ada.Fill(Dset)
            Dim I, J As Integer
            Me.ListView1.Items.Clear()
            For I = 0 To Dset.Tables(0).Rows.Count - 1
                Dim ProviderCode = Trim(Dset.Tables(0).Rows(I)(0))
                ' The row position doubles as the item's image index.
                Dim ListTemp As ListViewItem = New ListViewItem(ProviderCode, I)
                For J = 1 To Dset.Tables(0).Columns.Count - 1
                    ' Number columns are shown as Double; text such as "007" keeps its zeros, and
                    ' column 0, the number, is only trimmed.
                    If Dset.Tables(0).Columns(J).DataType IsNot GetType(String) AndAlso IsNumeric(Trim(Dset.Tables(0).Rows(I)(J) & "")) Then
                        ' Appending "" turns a null field into an empty string, which IsNumeric
                        ' rejects, so nulls take the text branch; a value of 12.50 is shown as
                        ' "12.5".
                        ListTemp.SubItems.Add(CDbl(Dset.Tables(0).Rows(I)(J) & ""))
                    Else
                        ListTemp.SubItems.Add(Trim(Dset.Tables(0).Rows(I)(J) & ""))
                    End If
                Next
                Me.ListView1.Items.AddRange(New ListViewItem() {ListTemp})
            Next
        Catch ex As Exception
            MsgBox("无法打开数据库！", MsgBoxStyle.Information, " 连接数据库")
        End Try

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '//定时器，用于首次FillData;因为此时还未初始化其余窗体控件，不能在load中进行填充
        ' The timer is disabled after its first tick, so the initial fill runs only once.
        Timer1.Enabled = False
        FillData()
    End Sub


    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If ListView1.SelectedItems.Count > 0 Then
            Me.ButSelect.Enabled = True
        Else
            Me.ButSelect.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The branches come down to enabling the button when at least one row is selected and
        ' disabling it otherwise.
        If ListView1.SelectedItems.Count > 0 And Me.ButSelect.Enabled = True Then

        ElseIf ListView1.SelectedItems.Count > 0 And Me.ButSelect.Enabled = False Then
            Me.ButSelect.Enabled = True
        ElseIf ListView1.SelectedItems.Count <= 0 And Me.ButSelect.Enabled = True Then
            Me.ButSelect.Enabled = False

        Else
            Me.ButSelect.Enabled = False

        End If
    End Sub

    Private Sub ButSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSelect.Click
        ' The combo is rebuilt with its two fixed entries plus the chosen number, so the text set
        ' below matches an item in the list.
        Access.BuyTargetForm.CmbProviderID.Items.Clear()
        Access.BuyTargetForm.CmbProviderID.Items.Add("[浏览....]")
        Access.BuyTargetForm.CmbProviderID.Items.Add("[临时供应商]")
        Access.BuyTargetForm.CmbProviderID.Items.Add(Me.ListView1.FocusedItem.SubItems(0).Text)
        Access.BuyTargetForm.CmbProviderID.Text = Me.ListView1.FocusedItem.SubItems(0).Text
        ' Sub-item 1 holds the supplier name, the second column of the query.
        Access.BuyTargetForm.ProviderName.Text = Me.ListView1.FocusedItem.SubItems(1).Text
        Me.Close()
    End Sub

    Private Sub BuyMaterialProviderForSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Offsets the form 150 pixels right and 50 pixels up from where it would otherwise open.
        Me.Left = Me.Left + 150
        Me.Top = Me.Top - 50
    End Sub
End Class
