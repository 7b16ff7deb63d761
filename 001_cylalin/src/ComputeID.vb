''' <summary>
''' Form holding a database Operation instance; its button handler is empty.
''' </summary>
Public Class ComputeID
    Dim OperatData As New Wuming.Operation(Access.Connection.Connect)
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub
End Class
