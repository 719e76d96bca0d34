' Stands in for ADODB, the COM library "Microsoft ActiveX Data Objects": the Connection that
' frmConnect opens beside the OleDbConnection and hands to ADOX. It opens the same SQLite file
' through Mono.Data.Sqlite, with the same "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=<file>"
' connection string.
Imports Mono.Data.Sqlite

Namespace Global.ADODB
    Public Enum ObjectStateEnum
        ''' <summary>
        ''' Only two states exist here. ADO's ObjectStateEnum also has adStateConnecting,
        ''' adStateExecuting and adStateFetching.
        ''' </summary>
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Class [Property]
        Public Property Value As Object
    End Class

    ' An unknown name fails, as with ADO.
    Public Class Properties
        Inherits Dictionary(Of String, [Property])
    End Class

    Public Class Connection
        Public Property ConnectionString As String = ""
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        Public ReadOnly Property Properties As New Properties
        Friend ReadOnly Sqlite As New SqliteConnection

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(Sqlite.State = ConnectionState.Open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public Sub Open(Optional ByVal ConnectionString As String = "")
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Dim b As New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = Me.ConnectionString}
            Sqlite.ConnectionString = System.Data.OleDb.OleDbConnection.SqliteConnectionString( _
                If(b.ContainsKey("Provider"), CStr(b("Provider")), ""), If(b.ContainsKey("Data Source"), CStr(b("Data Source")), ""))
            Sqlite.Open()
            Execute("PRAGMA foreign_keys = ON")
            Properties("DBMS Name") = New [Property] With {.Value = "SQLite"}
            Properties("DBMS Version") = New [Property] With {.Value = Sqlite.ServerVersion}
        End Sub

        Public Sub Close()
            Sqlite.Close()
            Properties.Clear()
        End Sub

        ''' <summary>
        ''' Returns nothing here, whereas ADO's Connection.Execute returns a Recordset.
        ''' </summary>
        Public Sub Execute(ByVal CommandText As String)
            Using cmd As New SqliteCommand(CommandText, Sqlite)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Friend Function Query(ByVal CommandText As String, ByVal ParamArray Values() As Object) As DataTable
            Query = New DataTable
            Using da As New SqliteDataAdapter(CommandText, Sqlite)
                For Each v As Object In Values
                    da.SelectCommand.Parameters.AddWithValue(Nothing, v)
                Next
                da.Fill(Query)
            End Using
        End Function
    End Class
End Namespace
