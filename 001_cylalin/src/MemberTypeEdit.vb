' Edits one member type in 会员类型, adding a row when IsAddRecord is set and otherwise changing the
' row whose name equals KeyString, so the caller sets both before showing the form. Saving
' requires a non-blank name, rejects a name already present, and writes the trimmed text with
' single quotes doubled. It then refreshes the main form and disables that form's delete and edit
' tools.
Imports Wuming
Public Class MemberTypeEdit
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
            ' Appending "" turns a Nothing result into an empty string, so a missing row never
            ' matches the entered name.
            If OperatData.GetUniqueValue("select 名称 from 会员类型 where 名称='" & Replace(Trim(TypeName.Text), "'", "''") & "'") & "" = Trim(TypeName.Text) Then
                MsgBox("名称已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                TypeName.Focus()
                Exit Sub
            End If
            If OperatData.InsertRecords("insert into 会员类型 (名称,说明)  values ( '" & Replace(Trim(TypeName.Text), "'", "''") & "','" & Replace(Trim(Explain.Text), "'", "''") & "')") Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("添加会员类型信息成功！", MsgBoxStyle.Information, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        Else
            ' Keeping the same name, as Gold to Gold, skips the check, which would otherwise find
            ' the row itself.
            If Trim(TypeName.Text) <> Trim(KeyString) And OperatData.GetUniqueValue("select 名称 from 会员类型 where 名称='" & Replace(Trim(TypeName.Text), "'", "''") & "'") & "" = Trim(TypeName.Text) Then
                MsgBox("名称已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                TypeName.Focus()
                Exit Sub
            End If
            ' Only a count above zero closes the form; if no row matched KeyString, it stays open
            ' without a message.
            If OperatData.UpdateRecords("Update 会员类型 Set 名称='" & Replace(Trim(TypeName.Text), "'", "''") & "',说明='" & Replace(Trim(Explain.Text), "'", "''") & "' Where 名称='" & Replace(KeyString, "'", "''") & "'") > 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("修改会员类型信息成功！", MsgBoxStyle.Information, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        End If
    End Sub

    Private Sub MemberTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
