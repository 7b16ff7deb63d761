' Dialog for adding or editing one customer record in the 客户信息 table through the shared OperatData
' helper. The caller sets IsAddRecord, and KeyString when editing, before the form loads. Load
' fills the customer-type list and, for a new record, resets the birthday. Button2 validates the
' ID, rejects duplicates, runs an INSERT or UPDATE, refreshes the main form and closes.
Imports System.Data.OleDb

Public Class GuestEdit
    ''' <summary>
    ''' Chooses the path in Button2_Click and Load: True inserts, False updates the row named by
    ''' KeyString.
    ''' </summary>
    Public IsAddRecord As Boolean = True
    ''' <summary>
    ''' The customer ID as it was before editing; the UPDATE's WHERE uses it, so the row is still
    ''' found after the ID is changed.
    ''' </summary>
    Public KeyString As String = ""

    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)

    ''' <summary>
    ''' Doubles single quotes so a value stays one SQL literal, e.g. Tom's becomes 'Tom''s'.
    ''' </summary>
    Private Function SqlQuote(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Trim makes an ID of only spaces count as empty.
        If Trim(GuestID.Text) = "" Then
            MsgBox("编号不能为空！", MsgBoxStyle.Information, "提示")
            GuestID.Focus()
            Exit Sub
        Else
            If IsAddRecord = True Then '添加
                ' The & "" turns the lookup result into text before comparing, so a lookup that
                ' finds no row does not match the entered ID.
                If OperatData.GetUniqueValue("select 客户编号 from 客户信息 where 客户编号='" & SqlQuote(Trim(GuestID.Text)) & "'") & "" = Trim(GuestID.Text) Then
                    MsgBox("此编号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                    GuestID.Focus()
                    Exit Sub
                Else
                    ' The 18 columns and 18 values must stay in the same order; the birthday is
                    ' stored as the picker's Text. If the insert does not succeed, the form stays
                    ' open with no message.
                    If OperatData.InsertRecords("insert into 客户信息 (客户编号,客户名称,客户类型,联系人,电话,手机,传真,邮编,Email,网址,税号,银行帐号,开户行,所属地区,地址,备注,卡号,生日) " & " values ( '" & SqlQuote(Trim(GuestID.Text)) & "','" & SqlQuote(Trim(GuestName.Text)) & "','" & SqlQuote(Trim(CmbGuestType.Text)) & "','" & _
                                                    SqlQuote(Trim(ConnectMan.Text)) & "','" & SqlQuote(Trim(Phone.Text)) & "','" & SqlQuote(Trim(MovePhone.Text)) & "','" & SqlQuote(Trim(Fax.Text)) & "','" & SqlQuote(Trim(PostCode.Text)) & "','" & _
                                                    SqlQuote(Trim(Email.Text)) & "','" & SqlQuote(Trim(NetAddress.Text)) & "','" & SqlQuote(Trim(TaxLaw.Text)) & "','" & SqlQuote(Trim(BankID.Text)) & "','" & SqlQuote(Trim(OpenBank.Text)) & "','" & _
                                                    SqlQuote(Trim(BelongTo.Text)) & "','" & SqlQuote(Trim(Address.Text)) & "','" & SqlQuote(Trim(Explain.Text)) & "','" & SqlQuote(Trim(MemberID.Text)) & "','" & SqlQuote(Trim(DTBrithday.Text)) & "')") Then
                        ' The main list is refreshed before the dialog closes, so the new row
                        ' shows at once.
                        MainFrm.ToolMenuReFresh.PerformClick()
                        MsgBox("添加客户信息成功！", MsgBoxStyle.Information, "添加记录")
                        Me.Close()
                        MainFrm.ToolDel.Enabled = False
                        MainFrm.ToolEdit.Enabled = False
                    End If
                End If
            Else '修改
                ' Reusing the original ID (e.g. KeyString "C001", ID left as "C001") is allowed.
                ' Changing to another existing ID is rejected. And does not short-circuit, so the
                ' lookup runs either way.
                If Trim(GuestID.Text) <> Trim(KeyString) And OperatData.GetUniqueValue("select 客户编号 from 客户信息 where 客户编号='" & SqlQuote(Trim(GuestID.Text)) & "'") & "" = Trim(GuestID.Text) Then
                    MsgBox("此编号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                    GuestID.Focus()
                    Exit Sub
                Else
                    ' Success requires at least one updated row; a zero count leaves the form
                    ' open.
                    If OperatData.UpdateRecords("update 客户信息 set 客户编号='" & SqlQuote(Trim(GuestID.Text)) & "',客户名称='" & SqlQuote(Trim(GuestName.Text)) & "',客户类型='" & SqlQuote(Trim(CmbGuestType.Text)) & "',联系人='" & SqlQuote(Trim(ConnectMan.Text)) & _
                                                    "',电话='" & SqlQuote(Trim(Phone.Text)) & "',手机='" & SqlQuote(Trim(MovePhone.Text)) & "',传真='" & SqlQuote(Trim(Fax.Text)) & "',邮编='" & SqlQuote(Trim(PostCode.Text)) & "',Email='" & SqlQuote(Trim(Email.Text)) & "',网址='" & SqlQuote(Trim(NetAddress.Text)) & "',税号='" & SqlQuote(Trim(TaxLaw.Text)) & _
                                                    "',银行帐号='" & SqlQuote(Trim(BankID.Text)) & "',开户行='" & SqlQuote(Trim(OpenBank.Text)) & "',所属地区='" & SqlQuote(Trim(BelongTo.Text)) & "',地址='" & SqlQuote(Trim(Address.Text)) & "',备注='" & SqlQuote(Trim(Explain.Text)) & "',卡号='" & SqlQuote(Trim(MemberID.Text)) & "',生日='" & SqlQuote(Trim(DTBrithday.Text)) & "' Where 客户编号='" & SqlQuote(KeyString) & "'") > 0 Then
                        MainFrm.ToolMenuReFresh.PerformClick()
                        MsgBox("修改客户信息成功！", MsgBoxStyle.Information, "添加记录")
                        Me.Close()
                        MainFrm.ToolDel.Enabled = False
                        MainFrm.ToolEdit.Enabled = False
                    End If
                End If
            End If
        End If


    End Sub

    Private Sub GuestEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is cleared first so reloading does not duplicate entries, and the reader is
        ' closed once all rows are read.
        Dim rs As OleDbDataReader = OperatData.GetRecords("select 名称 from 客户类型 ")
        CmbGuestType.Items.Clear()
        Do While rs.Read
            CmbGuestType.Items.Add(rs.Item("名称"))
        Loop
        rs.Close()
        ' A new customer's birthday starts at 1900-01-01, the picker's minimum date; an edited one
        ' keeps the birthday the caller read. (Mono's picker does not parse "1900-01-01" as Text.)
        If IsAddRecord Then DTBrithday.Value = New Date(1900, 1, 1)
    End Sub
End Class
