' Stand-in for System.Data.OleDb and the Jet (Access) engine behind it, which Mono does not have:
' the members that cylalin calls, handing the work on to SQLite through Mono.Data.Sqlite. Jet SQL
' that SQLite reads otherwise is rewritten in JetToSqlite. Compiled into cylalin, so that these
' types take the place of the ones in System.Data.
Imports Mono.Data.Sqlite
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Engine As SqliteConnection

        ''' <summary>
        ''' Reads only the Data Source of a Jet connection string: the database file.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Dim File As String = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Engine = New SqliteConnection("Data Source=" & File.Replace("\"c, IO.Path.DirectorySeparatorChar))
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Engine.State
            End Get
        End Property

        Public Sub Open()
            Engine.Open()
        End Sub

        Public Sub Close()
            Engine.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>
        ''' Jet binds ? placeholders by position: the name is not used.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly CommandText As String
        Private ReadOnly Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using Command As SqliteCommand = ToSqlite()
                Return Command.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' The rows are read at once, so an open reader holds no lock on the file.
        ''' </summary>
        Public Function ExecuteReader() As OleDbDataReader
            Dim Table As New DataTable
            Fill(Table)
            Return New OleDbDataReader(Table)
        End Function

        Friend Sub Fill(ByVal Table As DataTable)
            Using Command As SqliteCommand = ToSqlite(), Adapter As New SqliteDataAdapter(Command)
                Adapter.Fill(Table)
            End Using
        End Sub

        Private Function ToSqlite() As SqliteCommand
            Dim Command As New SqliteCommand(JetToSqlite(CommandText), Connection.Engine)
            For Each Value As Object In Parameters.Values
                Command.Parameters.Add(New SqliteParameter With {.Value = Value})
            Next
            Return Command
        End Function

        ''' <summary>
        ''' Jet reads "delete * from T" and a number run into a keyword ("1=1And ..."); SQLite
        ''' reads neither. Quoted text is left as it is.
        ''' </summary>
        Friend Shared Function JetToSqlite(ByVal Sql As String) As String
            Dim Parts() As String = Regex.Split(Sql, "('(?:[^']|'')*')")
            For i As Integer = 0 To Parts.Length - 1 Step 2
                Parts(i) = Regex.Replace(Parts(i), "\bdelete\s+\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
                Parts(i) = Regex.Replace(Parts(i), "(?<![\w.])(\d+(?:\.\d+)?)(?=[A-Za-z])", "$1 ")
            Next
            Return String.Concat(Parts)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public ReadOnly SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub Fill(ByVal dataSet As DataSet)
            Dim Table As DataTable = dataSet.Tables.Add("Table")
            SelectCommand.Fill(Table)
        End Sub

        Public Sub Fill(ByVal dataTable As DataTable)
            SelectCommand.Fill(dataTable)
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Rows As DataTableReader

        Friend Sub New(ByVal Table As DataTable)
            Rows = Table.CreateDataReader()
        End Sub

        Public Function Read() As Boolean
            Return Rows.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Rows(name)
            End Get
        End Property

        Public Sub Close()
            Rows.Close()
        End Sub
    End Class
End Namespace
