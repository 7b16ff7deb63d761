' Checks and saves one supplier category from the dialog's name and explanation boxes, sending
' every value as a ? parameter bound by position through Command. Button2 refuses a blank or taken
' name, then inserts or updates. On success it refreshes the main frame's list and disables its
' delete and edit buttons.
Imports System.Data.OleDb

''' <summary>
''' Dialog that adds or edits one supplier category. Names are trimmed and must be non-empty and
''' unique in 供应商类型.
''' </summary>
Public Class ProviderTypeEdit

    ''' <summary>
    ''' For an edit, the caller sets this False and puts the category's current name in KeyString,
    ''' which both the duplicate check and the update's where clause use.
    ''' </summary>
    Public IsAddRecord As Boolean = True
    Public KeyString As String = ""

    ''' <summary>
    ''' A statement whose ? marks take Values in order.
    ''' </summary>
    Private Function Command(ByVal Sql As String, ByVal ParamArray Values() As String) As OleDbCommand
        Command = New OleDbCommand(Sql, Access.Connection.Connect)
        For Each Value As String In Values
            Command.Parameters.AddWithValue("?", Value)
        Next
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Trim(TypeName.Text) = "" Then
            MsgBox("名称不能为空！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            TypeName.Focus()
            Exit Sub
        End If
        ' An edit may keep its own name.
        If (IsAddRecord Or Trim(TypeName.Text) <> Trim(KeyString)) AndAlso Command("select 名称 from 供应商类型 where 名称=?", Trim(TypeName.Text)).ExecuteReader().Read() Then
            MsgBox("名称已经存在，请重新输入！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            TypeName.Focus()
            Exit Sub
        End If

        If IsAddRecord = True Then
            If Command("insert into 供应商类型 (名称,说明) values (?,?)", Trim(TypeName.Text), Trim(Explain.Text)).ExecuteNonQuery() > 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("添加供应商类型信息成功！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        ElseIf Command("update 供应商类型 set 名称=?,说明=? where 名称=?", Trim(TypeName.Text), Trim(Explain.Text), KeyString).ExecuteNonQuery() > 0 Then
            MainFrm.ToolMenuReFresh.PerformClick()
            MsgBox("修改供应商类型信息成功！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Me.Close()
            MainFrm.ToolDel.Enabled = False
            MainFrm.ToolEdit.Enabled = False
        End If
    End Sub
End Class
