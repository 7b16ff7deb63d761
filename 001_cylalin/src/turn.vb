''' <summary>
''' The help panel's 使用流程: the order in which the menus are used.
''' </summary>
Public Class turn

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
