' Stand-in for System.Data.OleDb with the Access/Jet provider (Provider=Microsoft.Jet.OLEDB.4.0),
' which Mono does not carry. Only the members the program calls. The work goes to SQLite through
' Mono.Data.Sqlite: the Data Source of the connection string is a SQLite file ('\' read as '/',
' the Jet options ignored). Jet SQL is handed on as it is but for the column Index, which SQLite
' takes only in brackets. Parameters bind to the ? marks by position; their names are not used.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public ConnectionString As String
        Friend Sqlite As Mono.Data.Sqlite.SqliteConnection
        Friend Readers As New List(Of OleDbDataReader)

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>The file named by Data Source.</summary>
        Public ReadOnly Property DataSource() As String
            Get
                For Each Part As String In ConnectionString.Split(";"c)
                    Dim KeyValue() As String = Part.Split(New Char() {"="c}, 2)
                    If KeyValue.Length = 2 AndAlso KeyValue(0).Trim.ToLower = "data source" Then Return KeyValue(1).Trim.Replace("\", "/")
                Next
                Return ""
            End Get
        End Property

        Public Sub Open()
            If Not IO.File.Exists(DataSource) Then Throw New IO.FileNotFoundException("Could not find file '" & DataSource & "'.")
            Sqlite = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & DataSource)
            Sqlite.Open()
        End Sub

        ''' <summary>Closes the readers still open on the connection, then the connection.</summary>
        Public Sub Close()
            For Each Reader As OleDbDataReader In Readers.ToArray
                Reader.Close()
            Next
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public CommandText As String
        Public Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Friend Function ToSqlite() As Mono.Data.Sqlite.SqliteCommand
            ' Index is a keyword in SQLite: bracket the column name wherever it stands outside quotes
            Dim Sql As String = Text.RegularExpressions.Regex.Replace(CommandText, "'[^']*'|(?<!\[)\bindex\b(?!\])", _
                Function(m) If(m.Value.StartsWith("'"), m.Value, "[Index]"), Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand(Sql, Connection.Sqlite)
            For Each Value As Object In Parameters
                cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = Value})
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim Reader As New OleDbDataReader(ToSqlite, Connection)
            Connection.Readers.Add(Reader)
            Return Reader
        End Function

        ''' <summary>The first column of the first row; Nothing when there is no row.</summary>
        Public Function ExecuteScalar() As Object
            Using cmd As Mono.Data.Sqlite.SqliteCommand = ToSqlite()
                Return cmd.ExecuteScalar
            End Using
        End Function

        ''' <summary>The number of rows changed.</summary>
        Public Function ExecuteNonQuery() As Integer
            Using cmd As Mono.Data.Sqlite.SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery
            End Using
        End Function
    End Class

    Public Class OleDbDataReader
        Private cmd As Mono.Data.Sqlite.SqliteCommand
        Private Reader As Mono.Data.Sqlite.SqliteDataReader
        Private Connection As OleDbConnection

        Friend Sub New(ByVal cmd As Mono.Data.Sqlite.SqliteCommand, ByVal connection As OleDbConnection)
            Me.cmd = cmd
            Me.Connection = connection
            Reader = cmd.ExecuteReader
        End Sub

        Public Function Read() As Boolean
            Return Reader.Read
        End Function

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return Reader.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Reader(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Reader(ordinal)
            End Get
        End Property

        Public Sub Close()
            Reader.Close()
            cmd.Dispose()
            Connection.Readers.Remove(Me)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        ''' <summary>Adds the columns of the result to the named table even when there is no row.</summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using Adapter As New Mono.Data.Sqlite.SqliteDataAdapter(SelectCommand.ToSqlite)
                Return Adapter.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

End Namespace
