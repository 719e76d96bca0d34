' Stands in for System.Data.OleDb (OleDbConnection, OleDbCommand, OleDbDataReader, OleDbDataAdapter,
' OleDbCommandBuilder) with the Jet provider, which Mono does not implement. The database is a SQLite
' file opened through Mono.Data.Sqlite; the connection string is
' "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=<database file>".
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        Private mConnectionString As String = ""
        Private mProvider As String = ""
        Private mDataSource As String = ""
        Friend ReadOnly Sqlite As New SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return mConnectionString
            End Get
            Set(ByVal value As String)
                Dim b As New DbConnectionStringBuilder With {.ConnectionString = value}
                mConnectionString = value
                ' Unlike the real OleDbConnection, which throws ArgumentException when it is given
                ' a string with no Provider keyword, this stub accepts the string. It fails only
                ' at Open, with a provider-not-registered message that names an empty provider.
                mProvider = If(b.ContainsKey("Provider"), CStr(b("Provider")), "")
                mDataSource = If(b.ContainsKey("Data Source"), CStr(b("Data Source")), "")
            End Set
        End Property

        Public ReadOnly Property Provider As String
            Get
                Return mProvider
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return mDataSource
            End Get
        End Property

        ' A file database has no database name apart from its file.
        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' This gives the SQLite library's version, whereas the real class reports the
                ' version of the Jet engine behind the provider.
                Return Sqlite.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Overrides Sub Open()
            Sqlite.ConnectionString = SqliteConnectionString(mProvider, mDataSource)
            Sqlite.Open()
            Using cmd As New SqliteCommand("PRAGMA foreign_keys = ON", Sqlite)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ' Only the Jet provider is served, and, as with Jet, the file must exist.
        Friend Shared Function SqliteConnectionString(ByVal Provider As String, ByVal DataSource As String) As String
            ' Any other provider installed on the machine is refused here, although the real class
            ' would open it.
            If Not Provider.StartsWith("Microsoft.Jet", StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidOperationException(String.Format("The '{0}' provider is not registered on the local machine.", Provider))
            End If
            Return New SqliteConnectionStringBuilder With {.DataSource = DataSource, .FailIfMissing = True}.ConnectionString
        End Function

        Public Overrides Sub Close()
            Sqlite.Close()
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Sqlite.ChangeDatabase(databaseName)
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return Sqlite.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Sqlite.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ' ? parameters are bound in the order of the Parameters collection.
    Public Class OleDbCommand
        Inherits DbCommand

        Private ReadOnly mCmd As New SqliteCommand
        Private mConnection As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, Optional ByVal connection As OleDbConnection = Nothing)
            mCmd.CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Shadows Property Connection As OleDbConnection
            Get
                Return mConnection
            End Get
            Set(ByVal value As OleDbConnection)
                mConnection = value
                mCmd.Connection = If(value Is Nothing, Nothing, value.Sqlite)
            End Set
        End Property

        ''' <summary>
        ''' This returns SQLite's collection, so parameters added through it are SqliteParameter
        ''' objects, not OleDbParameter as in the real class.
        ''' </summary>
        Public Shadows ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return mCmd.Parameters
            End Get
        End Property

        Public Shadows Function ExecuteReader(Optional ByVal behavior As CommandBehavior = CommandBehavior.Default) As OleDbDataReader
            Return New OleDbDataReader(mCmd.ExecuteReader(behavior))
        End Function

        Public Overrides Property CommandText As String
            Get
                Return mCmd.CommandText
            End Get
            Set(ByVal value As String)
                mCmd.CommandText = value
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer
            Get
                Return mCmd.CommandTimeout
            End Get
            Set(ByVal value As Integer)
                mCmd.CommandTimeout = value
            End Set
        End Property

        Public Overrides Property CommandType As CommandType
            Get
                Return mCmd.CommandType
            End Get
            Set(ByVal value As CommandType)
                mCmd.CommandType = value
            End Set
        End Property

        ''' <summary>
        ''' As an auto-property it starts False, whereas the real OleDbCommand starts with
        ''' DesignTimeVisible True.
        ''' </summary>
        Public Overrides Property DesignTimeVisible As Boolean

        Public Overrides Property UpdatedRowSource As UpdateRowSource
            Get
                Return mCmd.UpdatedRowSource
            End Get
            Set(ByVal value As UpdateRowSource)
                mCmd.UpdatedRowSource = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return mConnection
            End Get
            Set(ByVal value As DbConnection)
                Me.Connection = CType(value, OleDbConnection)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return mCmd.Parameters
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return mCmd.Transaction
            End Get
            Set(ByVal value As DbTransaction)
                mCmd.Transaction = CType(value, SqliteTransaction)
            End Set
        End Property

        Public Overrides Sub Cancel()
            mCmd.Cancel()
        End Sub

        Public Overrides Sub Prepare()
            mCmd.Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return mCmd.CreateParameter()
        End Function

        ' The data adapter and command builder read through SQLite's own reader, whose schema table
        ' gives the key columns.
        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return mCmd.ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return mCmd.ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return mCmd.ExecuteScalar()
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then mCmd.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly r As DbDataReader

        Friend Sub New(ByVal reader As DbDataReader)
            r = reader
        End Sub

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return r(name)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return r(ordinal)
            End Get
        End Property
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return r.Depth
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return r.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return r.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return r.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return r.RecordsAffected
            End Get
        End Property
        Public Overrides Function Read() As Boolean
            Return r.Read()
        End Function
        Public Overrides Function NextResult() As Boolean
            Return r.NextResult()
        End Function
        Public Overrides Sub Close()
            r.Close()
        End Sub
        Public Overrides Function GetSchemaTable() As DataTable
            Return r.GetSchemaTable()
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return r.GetEnumerator()
        End Function
        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return r.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return r.GetOrdinal(name)
        End Function
        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return r.GetDataTypeName(ordinal)
        End Function
        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return r.GetFieldType(ordinal)
        End Function
        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return r.GetValue(ordinal)
        End Function
        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Return r.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return r.IsDBNull(ordinal)
        End Function
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return r.GetBoolean(ordinal)
        End Function
        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return r.GetByte(ordinal)
        End Function
        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return r.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return r.GetChar(ordinal)
        End Function
        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return r.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return r.GetDateTime(ordinal)
        End Function
        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return r.GetDecimal(ordinal)
        End Function
        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return r.GetDouble(ordinal)
        End Function
        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return r.GetFloat(ordinal)
        End Function
        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return r.GetGuid(ordinal)
        End Function
        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return r.GetInt16(ordinal)
        End Function
        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return r.GetInt32(ordinal)
        End Function
        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return r.GetInt64(ordinal)
        End Function
        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return r.GetString(ordinal)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        ''' <summary>
        ''' The event is typed with the general RowUpdatingEventArgs rather than
        ''' OleDbRowUpdatingEventArgs, and the stub declares no RowUpdated event at all.
        ''' </summary>
        Public Event RowUpdating As EventHandler(Of RowUpdatingEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Protected Overrides Sub OnRowUpdating(ByVal value As RowUpdatingEventArgs)
            RaiseEvent RowUpdating(Me, value)
        End Sub
    End Class

    ' Builds the INSERT, UPDATE and DELETE of a one-table SELECT, keyed by the table's primary key.
    Public Class OleDbCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            QuotePrefix = "["
            QuoteSuffix = "]"
            DataAdapter = adapter
        End Sub

        ' As with OLE DB, a parameter takes its column's type from the schema row. The builder reuses
        ' parameters for the next row's command, whose columns may differ.
        Protected Overrides Sub ApplyParameterInfo(ByVal parameter As DbParameter, ByVal row As DataRow, ByVal statementType As StatementType, ByVal whereClause As Boolean)
            parameter.DbType = CType(row(SchemaTableColumn.ProviderType), DbType)
        End Sub

        Protected Overrides Function GetParameterName(ByVal parameterOrdinal As Integer) As String
            Return "p" & parameterOrdinal
        End Function

        Protected Overrides Function GetParameterName(ByVal parameterName As String) As String
            Return parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(ByVal parameterOrdinal As Integer) As String
            Return "?"
        End Function

        Protected Overrides Sub SetRowUpdatingHandler(ByVal adapter As DbDataAdapter)
            If adapter Is DataAdapter Then
                RemoveHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf OnRowUpdating
            Else
                AddHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf OnRowUpdating
            End If
        End Sub

        Private Sub OnRowUpdating(ByVal sender As Object, ByVal e As RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub
    End Class

End Namespace
