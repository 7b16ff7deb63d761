' Adds or edits one row of the 配件材料 table. On load, the car-type list is filled from the 车型 table.
' The save button checks that the ID is not blank and not already taken, then builds an insert or
' update statement with quotes escaped. On success it refreshes the main form, closes, and
' disables its edit and delete buttons. Callers set IsAddRecord and KeyString before showing the
' form.
Imports Wuming
Imports System.Data.OleDb
Imports Access.Connection

Public Class MaterialEdit
    ''' <summary>
    ''' True selects insert; False selects update of the row whose 编号 equals KeyString.
    ''' </summary>
    Public IsAddRecord As Boolean = True
    ''' <summary>
    ''' Original ID of the row being edited, used in the WHERE clause and to allow an unchanged ID.
    ''' </summary>
    Public KeyString As String = ""
    Dim OperatData As New Operation(Access.Connection.Connect)

    Private Function SqlText(ByVal value As String) As String
        ' Doubles single quotes so text stays inside its SQL literal, e.g. O'Brien becomes
        ' O''Brien.
        Return Replace(value, "'", "''")
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Trim(Me.MaterialID.Text) = "" Then
            MsgBox("材料编号不能为空！", MsgBoxStyle.Information, "提示")
            Me.MaterialID.Focus()
            Exit Sub
        End If

        If IsAddRecord = True Then
            ' Appending "" turns a missing result into an empty string, so no match compares
            ' unequal.
            If OperatData.GetUniqueValue("select 编号 from 配件材料  where 编号='" & SqlText(Trim(Me.MaterialID.Text)) & "'") & "" = Trim(Me.MaterialID.Text) Then
                MsgBox("此编号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                Me.MaterialID.Focus()
            Else
                ' Val reads leading digits only, so "12.5元" gives 12.5 and "abc" gives 0.
                If OperatData.InsertRecords("Insert into 配件材料 (编号,名称,品牌,型号,车型,单位,进价,售价,备注) Values ('" & SqlText(Trim(Me.MaterialID.Text)) & "','" & SqlText(Trim(Me.MaterialName.Text)) & "','" & SqlText(Trim(Me.TradeMark.Text)) & "','" & SqlText(Trim(Me.Model.Text)) & "','" & SqlText(Trim(Me.CmbCarType.Text)) & "','" & SqlText(Trim(Me.CmbUnit.Text)) & "'," & Val(Me.InPrice.Text) & "," & Val(Me.OutPrice.Text) & ",'" & SqlText(Trim(Me.Explain.Text)) & "')") Then
                    MainFrm.ToolMenuReFresh.PerformClick()
                    MsgBox("添加配件材料信息成功！", MsgBoxStyle.Information, "提示")
                    Me.Close()
                    MainFrm.ToolDel.Enabled = False
                    MainFrm.ToolEdit.Enabled = False
                End If
            End If
        Else
            ' An unchanged ID skips the duplicate check, since the row would match itself.
            If Trim(Me.MaterialID.Text) <> Trim(KeyString) And OperatData.GetUniqueValue("select 编号 from 配件材料  where 编号='" & SqlText(Trim(Me.MaterialID.Text)) & "'") & "" = Trim(Me.MaterialID.Text) Then
                MsgBox("此编号已经存在，请重新输入！", MsgBoxStyle.Information, "提示")
                Me.MaterialID.Focus()
            Else
                ' Zero rows updated means no row had KeyString, and the form stays open silently.
                If OperatData.UpdateRecords("update 配件材料 set 编号='" & SqlText(Trim(Me.MaterialID.Text)) & "',名称='" & SqlText(Trim(Me.MaterialName.Text)) & "',品牌='" & SqlText(Trim(Me.TradeMark.Text)) & "',型号='" & SqlText(Trim(Me.Model.Text)) & "',车型='" & SqlText(Trim(Me.CmbCarType.Text)) & "',单位='" & SqlText(Trim(Me.CmbUnit.Text)) & "',进价=" & Val(Me.InPrice.Text) & ",售价=" & Val(Me.OutPrice.Text) & ", 备注='" & SqlText(Trim(Me.Explain.Text)) & "' Where 编号='" & SqlText(KeyString) & "'") > 0 Then
                    MainFrm.ToolMenuReFresh.PerformClick()
                    MsgBox("修改配件材料信息成功！", MsgBoxStyle.Information, "提示")
                    Me.Close()
                    MainFrm.ToolDel.Enabled = False
                    MainFrm.ToolEdit.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Explain.TextChanged

    End Sub

    Private Sub MaterialEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim da As OleDbDataReader = OperatData.GetRecords("select 名称 from 车型 ")
        CmbCarType.Items.Clear()
        While da.Read
            CmbCarType.Items.Add(da("名称"))
        End While
        ' Closes the reader so the connection is released.
        da.Close()
    End Sub
End Class
