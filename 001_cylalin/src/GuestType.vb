' Saves a customer type entered in this dialog, inserting a new row or updating the row named by
' KeyString, once the name is non-empty and not already used. On success it refreshes the main
' form, closes the dialog and disables the main form's delete and edit tools.
Imports Wuming

Public Class GuestType
    ''' <summary>
    ''' True selects insert; False selects an update of the row whose name equals KeyString.
    ''' </summary>
    Public IsAddRecord As Boolean = True
    Public KeyString As String = ""
    Dim OperatData As New Operation(Access.Connection.Connect)
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Trim(TypeName.Text) = "" Then
            MsgBox("名称不能为空！", MsgBoxStyle.Information, "提示")
            TypeName.Focus()
            Exit Sub
        End If
        If IsAddRecord Then
            ' Appending "" turns a null lookup result into an empty string, so a missing name
            ' never matches.
            If OperatData.GetUniqueValue("select 名称 from 客户类型 where 名称='" & Replace(Trim(TypeName.Text), "'", "''") & "'") & "" = Trim(TypeName.Text) Then
                MsgBox("名称已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                TypeName.Focus()
                Exit Sub
            End If
            If OperatData.InsertRecords("insert into 客户类型 (名称,说明)  values ( '" & Replace(Trim(TypeName.Text), "'", "''") & "','" & Replace(Trim(Explain.Text), "'", "''") & "')") Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("添加客户类型信息成功！", MsgBoxStyle.Information, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        Else
            ' An unchanged name skips the duplicate check, so a row is not reported as clashing
            ' with itself.
            If Trim(TypeName.Text) <> Trim(KeyString) And OperatData.GetUniqueValue("select 名称 from 客户类型 where 名称='" & Replace(Trim(TypeName.Text), "'", "''") & "'") & "" = Trim(TypeName.Text) Then
                MsgBox("名称已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                TypeName.Focus()
                Exit Sub
            End If
            ' Success requires at least one updated row; zero leaves the dialog open without a
            ' message.
            If OperatData.UpdateRecords("Update  客户类型 Set 名称='" & Replace(Trim(TypeName.Text), "'", "''") & "',说明='" & Replace(Trim(Explain.Text), "'", "''") & "' Where 名称='" & Replace(KeyString, "'", "''") & "'") > 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("修改客户类型信息成功！", MsgBoxStyle.Information, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        End If
    End Sub

End Class
