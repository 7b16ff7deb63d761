Public Class ProviderEdit
    ''' <summary>
    ''' True means the save button inserts a new supplier row; False means it updates the row whose
    ''' ID is held in KeyString.
    ''' </summary>
    Public IsAddRecord As Boolean = True
    ''' <summary>
    ''' Supplier ID the record had when editing began; the update's Where clause uses it, so a
    ''' changed ID still finds the original row.
    ''' </summary>
    Public KeyString As String = ""
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)

    ''' <summary>
    ''' Doubles each single quote so that text stays inside the quoted SQL literals it is joined
    ''' into, for example O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Validates the form and then either inserts or updates one supplier row; the form closes only
    ''' when the database call reports success.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '提交前的检查
        If Trim(ProviderID.Text) = "" Then
            MsgBox("编号不能为空！", MsgBoxStyle.Information, "提示")
            ProviderID.Focus()
            Exit Sub
        End If
        If IsAddRecord Then
            ' Appending an empty string turns a null lookup result into empty text, which can
            ' never equal the non-blank ID checked above, so only an existing row with the same ID
            ' blocks the insert.
            If CStr(OperatData.GetUniqueValue("select 供应商编号 from 供应商信息 where 供应商编号='" & SqlText(Trim(ProviderID.Text)) & "'")) & "" = Trim(ProviderID.Text) Then
                MsgBox("此编号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                ProviderID.Focus()
                Exit Sub
            End If
            If OperatData.InsertRecords("insert into 供应商信息 (供应商编号,供应商名称,供应商类型,联系人,电话,传真,邮编,Email,网址,税号,银行帐号,开户行,所属地区,地址,备注) " & _
                    " values ( '" & SqlText(Trim(ProviderID.Text)) & "','" & SqlText(Trim(ProviderName.Text)) & "','" & SqlText(Trim(CmbProviderType.Text)) & "','" & SqlText(Trim(ConnectMan.Text)) & "'," & _
                    "'" & SqlText(Trim(Phone.Text)) & "','" & SqlText(Trim(Fax.Text)) & "','" & SqlText(Trim(PostCode.Text)) & "','" & SqlText(Trim(Email.Text)) & "','" & SqlText(Trim(NetAddress.Text)) & "'," & _
                    "'" & SqlText(Trim(TaxLaw.Text)) & "','" & SqlText(Trim(BankID.Text)) & "','" & SqlText(Trim(OpenBank.Text)) & "','" & SqlText(Trim(BelongTo.Text)) & "','" & SqlText(Trim(Address.Text)) & "','" & SqlText(Trim(Explain.Text)) & "')") Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("添加供应商信息成功！", MsgBoxStyle.Information, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        Else
            ' When editing, a duplicate is reported only if the ID was changed away from KeyString
            ' and the new ID already belongs to another row.
            If Trim(ProviderID.Text) <> Trim(KeyString) And CStr(OperatData.GetUniqueValue("select 供应商编号 from 供应商信息 where 供应商编号='" & SqlText(Trim(ProviderID.Text)) & "'")) & "" = Trim(ProviderID.Text) Then
                MsgBox("此编号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                ProviderID.Focus()
                Exit Sub
            End If
            ' Success requires at least one affected row, so a KeyString that matches no row
            ' leaves the form open.
            If OperatData.UpdateRecords("update 供应商信息 set 供应商编号='" & SqlText(Trim(ProviderID.Text)) & "',供应商名称='" & SqlText(Trim(ProviderName.Text)) & "',供应商类型='" & SqlText(Trim(CmbProviderType.Text)) & "',联系人='" & SqlText(Trim(ConnectMan.Text)) & "'," & _
                    "电话='" & SqlText(Trim(Phone.Text)) & "',传真='" & SqlText(Trim(Fax.Text)) & "',邮编='" & SqlText(Trim(PostCode.Text)) & "',Email='" & SqlText(Trim(Email.Text)) & "',网址='" & SqlText(Trim(NetAddress.Text)) & "'," & _
                    "税号='" & SqlText(Trim(TaxLaw.Text)) & "',银行帐号='" & SqlText(Trim(BankID.Text)) & "',开户行='" & SqlText(Trim(OpenBank.Text)) & "',所属地区='" & SqlText(Trim(BelongTo.Text)) & "',地址='" & SqlText(Trim(Address.Text)) & "',备注='" & SqlText(Trim(Explain.Text)) & "' Where 供应商编号='" & SqlText(KeyString) & "'") > 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("修改供应商信息成功！", MsgBoxStyle.Information, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        End If
    End Sub

    Private Sub ProviderEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DRProviderType As System.Data.OleDb.OleDbDataReader
        DRProviderType = OperatData.GetRecords("select 名称 from 供应商类型 ")
        ' The combo box text is saved before its items are cleared and is restored afterwards, so
        ' a type filled in before Load survives reloading the list.
        Dim ProviderType As String = CmbProviderType.Text
        CmbProviderType.Items.Clear()
        While DRProviderType.Read
            CmbProviderType.Items.Add(DRProviderType("名称"))
        End While
        DRProviderType.Close()
        CmbProviderType.Text = ProviderType
    End Sub
End Class
