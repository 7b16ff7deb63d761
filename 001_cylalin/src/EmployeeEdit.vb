''' <summary>
''' Validates an employee name, then either inserts a new 员工档案 row or updates the row whose 姓名
''' equals KeyString, chosen by IsAddRecord. Callers set IsAddRecord and KeyString before Button2 is
''' clicked. 姓名 acts as the row key, so a duplicate-name lookup runs before each write. On success
''' the main form is refreshed, this form closes, and the main form's delete and edit tools are
''' disabled.
''' </summary>
Public Class EmployeeEdit

    Public IsAddRecord As Boolean = True
    ''' <summary>
    ''' In edit mode this holds the name as loaded; it is both the UPDATE's WHERE key and the name
    ''' exempt from the duplicate check.
    ''' </summary>
    Public KeyString As String = "" '用于检查是否记录改变
    Private OperatData As New Wuming.Operation(Access.Connection.Connect)

    Private Function SqlText(ByVal value As String) As String
        ' Appending "" turns Nothing into ""; doubling quotes makes O'Neil become O''Neil inside
        ' the quoted literal.
        Return Replace(value & "", "'", "''")
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Trim(EmployeeName.Text) = "" Then
            MsgBox("姓名不能为空！", MsgBoxStyle.Information, "提示")
            EmployeeName.Focus()
            Exit Sub
        End If
        If IsAddRecord = True Then
            If OperatData.GetUniqueValue("select 姓名 from 员工档案 where 姓名='" & SqlText(Trim(EmployeeName.Text)) & "'") & "" = Trim(EmployeeName.Text) Then
                MsgBox("姓名已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                EmployeeName.Focus()
                Exit Sub
            End If
            If OperatData.InsertRecords("insert into 员工档案 (姓名,性别,电话,手机,身份证,地址,说明) values ( '" & SqlText(Trim(EmployeeName.Text)) & "','" & SqlText(Trim(Sex.Text)) & "','" & SqlText(Trim(Phone.Text)) & "','" & SqlText(Trim(MovePhone.Text)) & "','" & SqlText(Trim(IDCard.Text)) & "','" & SqlText(Trim(Address.Text)) & "','" & SqlText(Trim(Explain.Text)) & "')") = True Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("添加员工档案成功！", MsgBoxStyle.Information, "添加记录")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        Else
            ' An unchanged name would match its own row, so the lookup only matters when the name
            ' was edited.
            If Trim(EmployeeName.Text) <> Trim(KeyString) And OperatData.GetUniqueValue("select 姓名 from 员工档案 where 姓名='" & SqlText(Trim(EmployeeName.Text)) & "'") & "" = Trim(EmployeeName.Text) Then
                MsgBox("姓名已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                EmployeeName.Focus()
                Exit Sub
            End If
            ' Any nonzero return is treated as success.
            If OperatData.UpdateRecords("update 员工档案 set 姓名='" & SqlText(Trim(EmployeeName.Text)) & "',性别='" & SqlText(Trim(Sex.Text)) & "',电话='" & SqlText(Trim(Phone.Text)) & "',手机='" & SqlText(Trim(MovePhone.Text)) & "',身份证='" & SqlText(Trim(IDCard.Text)) & "',地址='" & SqlText(Trim(Address.Text)) & "',说明='" & SqlText(Trim(Explain.Text)) & "' Where 姓名='" & SqlText(KeyString) & "'") <> 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("修改员工档案成功！", MsgBoxStyle.Information, "添加记录")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        End If
    End Sub
End Class
