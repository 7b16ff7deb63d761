Imports System.Data.OleDb

Namespace Global.Wuming
    ''' <summary>
    ''' Runs the screens' SQL on the connection it is given.
    ''' </summary>
    Public Class Operation
        Private ReadOnly Connect As OleDbConnection

        Public Sub New(ByVal Connect As OleDbConnection)
            Me.Connect = Connect
        End Sub

        ''' <summary>
        ''' The first column of the first row, or "" when there is no row or the query fails.
        ''' </summary>
        Public Function GetUniqueValue(ByVal Sql As String) As String
            Try
                Dim Table As DataTable = GetDataTable(Sql)
                If Table.Rows.Count = 0 Then Return ""
                Return Table.Rows(0)(0) & ""
            Catch ex As Exception
                Return ""
            End Try
        End Function

        Public Function GetRecords(ByVal Sql As String) As OleDbDataReader
            Return New OleDbCommand(Sql, Connect).ExecuteReader()
        End Function

        Public Function GetDataTable(ByVal Sql As String) As DataTable
            Dim Table As New DataTable
            Dim Adapter As New OleDbDataAdapter(Sql, Connect)
            Adapter.Fill(Table)
            Return Table
        End Function

        Public Function InsertRecords(ByVal Sql As String) As Boolean
            Return Execute(Sql) > 0
        End Function

        Public Function UpdateRecords(ByVal Sql As String) As Integer
            Return Execute(Sql)
        End Function

        Public Function DeleteRecords(ByVal Sql As String) As Integer
            Return Execute(Sql)
        End Function

        ''' <summary>
        ''' The number of rows the statement changed; 0 when it fails.
        ''' </summary>
        Private Function Execute(ByVal Sql As String) As Integer
            Try
                Return New OleDbCommand(Sql, Connect).ExecuteNonQuery()
            Catch ex As Exception
                Return 0
            End Try
        End Function
    End Class
End Namespace
