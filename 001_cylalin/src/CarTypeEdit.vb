''' <summary>
''' Collects a vehicle type name and description, then inserts a new 车型 row or updates the row named
''' by KeyString, depending on IsAddRecord. The caller sets both public fields before showing the
''' form. Button2 checks that the name is non-empty and not a duplicate, then writes through
''' OperatData. On success it refreshes MainFrm, closes, and disables MainFrm's edit and delete
''' buttons.
''' </summary>
Public Class CarTypeEdit

    ''' <summary>
    ''' True selects insert mode; False updates the row whose name equals KeyString.
    ''' </summary>
    Public IsAddRecord As Boolean = True
    Public KeyString As String = ""

    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If Trim(TypeName.Text) = "" Then
            MsgBox("名称不能为空！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            TypeName.Focus()
            Exit Sub
        End If
        '添加车型
        If IsAddRecord = True Then
            ' Appending "" turns a missing result into text; a match means the name is already
            ' taken.
            If OperatData.GetUniqueValue("select 名称 from 车型 where 名称='" + Replace(Trim(TypeName.Text), "'", "''") + "'") & "" = Trim(TypeName.Text) Then
                MsgBox("名称已经存在，请重新输入！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                TypeName.Focus()
                Exit Sub
            End If

            If OperatData.InsertRecords("insert into 车型 (名称,说明)  values ( '" + Replace(Trim(TypeName.Text), "'", "''") + "','" + Replace(Trim(Explain.Text), "'", "''") + "')") Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("添加车型信息成功！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
            '修改车型
        Else

            ' An unchanged name skips the duplicate message, so only the description can be
            ' edited.
            If Trim(TypeName.Text) <> Trim(KeyString) And OperatData.GetUniqueValue("select 名称 from 车型 where 名称='" + Replace(Trim(TypeName.Text), "'", "''") + "'") & "" = Trim(TypeName.Text) Then
                MsgBox("名称已经存在，请重新输入！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                TypeName.Focus()
                Exit Sub
            End If

            ' The row is matched on the original name; if no rows are affected, the form stays
            ' open with no message.
            If OperatData.UpdateRecords("Update  车型 Set 名称='" + Replace(Trim(TypeName.Text), "'", "''") + "',说明='" + Replace(Trim(Explain.Text), "'", "''") + "' Where 名称='" + Replace(KeyString, "'", "''") + "'") > 0 Then
                MainFrm.ToolMenuReFresh.PerformClick()
                MsgBox("修改车型信息成功！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                Me.Close()
                MainFrm.ToolDel.Enabled = False
                MainFrm.ToolEdit.Enabled = False
            End If
        End If
    End Sub

    Private Sub CarTypeEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
