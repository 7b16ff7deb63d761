' Adds or edits one member-card row in the 会员信息 table. Button2 checks that the card number is
' filled in and looks it up to catch duplicates. It then inserts or updates the row depending on
' IsAddRecord. On success it refreshes the main form, closes, and disables the main form's delete
' and edit tools. For an edit, KeyString must already hold the card number the row had when the
' form opened. On load, the card-type list is filled from 会员类型.
Imports Wuming
Public Class MemberEdit
    Public IsAddRecord As Boolean = True '是否增加新记录
    ''' <summary>
    ''' Original card number of the row being edited. The update's Where clause targets it, so
    ''' typing a new number renames that row rather than adding one.
    ''' </summary>
    Public KeyString As String = ""
    Dim OperatData As New Operation(Access.Connection.Connect)

    Private Function SqlText(ByVal Value As String) As String
        ' Doubles single quotes so text can sit inside a quoted SQL literal, e.g. O'Brien becomes
        ' O''Brien.
        Return Replace(Value, "'", "''")
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Str As String
        If Trim(MemberCard.Text) = "" Then
            MsgBox("卡号不能为空！", MsgBoxStyle.Information, "提示")
            MemberCard.Focus()
            Exit Sub
        End If
        If IsAddRecord = True Then '增加新信息
            ' Appending "" turns a Nothing result into an empty string, so the comparison below
            ' still works when no row matches.
            Str = OperatData.GetUniqueValue("select 卡号 from 会员信息 where 卡号='" & SqlText(Trim(MemberCard.Text)) & "'") & ""
            If Str = Trim(MemberCard.Text) Then
                MsgBox("此卡号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                MemberCard.Focus()
                Exit Sub
            Else
                ' Discount and balance go in unquoted through Val, so "abc" becomes 0 and "8.5折"
                ' becomes 8.5.
                If OperatData.InsertRecords("insert into 会员信息 (卡号,卡类型,客户编号,客户名称,发卡日期,身份证号,电话,地址,折扣,状态,卡余额,备注)  values ( '" & SqlText(Trim(MemberCard.Text)) & "','" & SqlText(Trim(CmbCardType.Text)) & "','" & SqlText(Trim(GuestID.Text)) & "','" & SqlText(Trim(GuestName.Text)) & "','" & SqlText(Trim(DTIssueCard.Text)) & "','" & SqlText(Trim(IDCard.Text)) & "','" & SqlText(Trim(Phone.Text)) & "','" & SqlText(Trim(Address.Text)) & "'," & Val(Discount.Text) & ",'" & SqlText(Trim(Appearance.Text)) & "'," & Val(SurplusValue.Text) & ",'" & SqlText(Trim(Explain.Text)) & "')") Then
                    MainFrm.ToolMenuReFresh.PerformClick()
                    MsgBox("添加会员信息成功！", MsgBoxStyle.Information, "提示")
                    Me.Close()
                    MainFrm.ToolDel.Enabled = False
                    MainFrm.ToolEdit.Enabled = False
                End If
            End If
        Else '修改信息
            Str = OperatData.GetUniqueValue("select 卡号 from 会员信息 where 卡号='" & SqlText(Trim(MemberCard.Text)) & "'") & ""
            ' When the number is unchanged, the lookup would find the edited row itself, so the
            ' duplicate check is skipped.
            If Trim(Me.MemberCard.Text) <> Trim(Me.KeyString) Then
                If Str = Trim(MemberCard.Text) Then
                    MsgBox("此卡号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                    MemberCard.Focus()
                    Exit Sub
                End If
            End If
            ' Success needs at least one affected row; if none, the form stays open with no
            ' message.
            If OperatData.UpdateRecords("update 会员信息 set 卡号='" & SqlText(Trim(MemberCard.Text)) & "', 卡类型='" & SqlText(Trim(CmbCardType.Text)) & "', 客户编号='" & SqlText(Trim(GuestID.Text)) & "', 客户名称='" & SqlText(Trim(GuestName.Text)) & "', 发卡日期='" & SqlText(Trim(DTIssueCard.Text)) & "', 身份证号='" & SqlText(Trim(IDCard.Text)) & "', 电话='" & SqlText(Trim(Phone.Text)) & "', 地址='" & SqlText(Trim(Address.Text)) & "', 折扣=" & Val(Discount.Text) & ", 状态='" & SqlText(Trim(Appearance.Text)) & "', 卡余额=" & Val(SurplusValue.Text) & ", 备注='" & SqlText(Trim(Explain.Text)) & "' Where 卡号='" & SqlText(KeyString) & "'") > 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("修改会员信息成功！", MsgBoxStyle.Information, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
                Exit Sub
            End If
        End If
    End Sub

    Private Sub MemberEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Record As System.Data.OleDb.OleDbDataReader
        Record = OperatData.GetRecords("select 名称 from 会员类型 ")
        ' Saves any preset text before the list is cleared and restores it afterwards.
        Dim CardType As String = CmbCardType.Text
        CmbCardType.Items.Clear()
        While Record.Read
            CmbCardType.Items.Add(Record.Item("名称"))
        End While
        Record.Close()
        CmbCardType.Text = CardType
    End Sub
End Class
