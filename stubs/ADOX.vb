' Stands in for ADOX, the COM library "Microsoft ADO Ext. for DDL and Security": a Catalog over an
' ADODB.Connection that reads the tables, column types and primary keys of the SQLite file and
' creates tables with their columns and keys.
Namespace Global.ADOX
    Public Enum DataTypeEnum
        adSmallInt = 2
        adInteger = 3
        adDouble = 5
        adDate = 7
        adBoolean = 11
        adVariant = 12
        adBigInt = 20
        adChar = 129
        adWChar = 130
        adNumeric = 131
        adVarChar = 200
        adLongVarChar = 201
        adVarWChar = 202
        adLongVarWChar = 203
        adVarBinary = 204
        adLongVarBinary = 205
    End Enum

    Public Enum KeyTypeEnum
        adKeyPrimary = 1
        adKeyForeign = 2
        adKeyUnique = 3
    End Enum

    Public Class [Property]
        Public Property Value As Object
    End Class

    Public Class Properties
        Inherits Dictionary(Of String, [Property])
    End Class

    Public Class Column
        Public Property Name As String
        Public Property Type As DataTypeEnum = DataTypeEnum.adVarWChar
        Public Property DefinedSize As Integer
        Public Property ParentCatalog As Catalog
        ''' <summary>
        ''' Only Autoincrement is present here, and it is usable without ParentCatalog. ADOX needs
        ''' ParentCatalog set before provider properties such as Autoincrement can be read or set.
        ''' </summary>
        Public ReadOnly Property Properties As New Properties From {{"Autoincrement", New [Property] With {.Value = False}}}

        ' SQLite's declared type names; the first name of a type is the one written.
        Private Shared ReadOnly SqlTypes As New Dictionary(Of String, DataTypeEnum) From {
            {"INTEGER", DataTypeEnum.adInteger}, {"INT", DataTypeEnum.adInteger}, {"SMALLINT", DataTypeEnum.adSmallInt},
            {"BIGINT", DataTypeEnum.adBigInt}, {"REAL", DataTypeEnum.adDouble}, {"DOUBLE", DataTypeEnum.adDouble},
            {"FLOAT", DataTypeEnum.adDouble}, {"NUMERIC", DataTypeEnum.adNumeric}, {"DECIMAL", DataTypeEnum.adNumeric},
            {"BOOLEAN", DataTypeEnum.adBoolean}, {"BIT", DataTypeEnum.adBoolean}, {"DATETIME", DataTypeEnum.adDate},
            {"DATE", DataTypeEnum.adDate}, {"CHAR", DataTypeEnum.adChar}, {"NCHAR", DataTypeEnum.adWChar},
            {"VARCHAR", DataTypeEnum.adVarChar}, {"NVARCHAR", DataTypeEnum.adVarWChar}, {"TEXT", DataTypeEnum.adLongVarWChar},
            {"NTEXT", DataTypeEnum.adLongVarWChar}, {"CLOB", DataTypeEnum.adLongVarChar}, {"VARBINARY", DataTypeEnum.adVarBinary},
            {"BLOB", DataTypeEnum.adLongVarBinary}}

        Friend Shared Function FromDeclared(ByVal Name As String, ByVal Declared As String) As Column
            Dim i As Integer = (Declared & "(").IndexOf("(")
            Dim t As DataTypeEnum = DataTypeEnum.adVariant
            SqlTypes.TryGetValue(Declared.Substring(0, i).Trim.ToUpperInvariant, t)
            Return New Column With {.Name = Name, .Type = t, .DefinedSize = CInt(Val(Mid(Declared, i + 2)))}
        End Function

        Friend ReadOnly Property Definition As String
            Get
                Definition = Catalog.Quote(Name) & " " & SqlTypes.First(Function(p) p.Value = Type).Key
                If DefinedSize > 0 Then Definition &= "(" & DefinedSize & ")"
                If CBool(Properties("Autoincrement").Value) Then Definition &= " PRIMARY KEY AUTOINCREMENT"
            End Get
        End Property
    End Class

    Public Class Columns
        Inherits List(Of Column)

        ' As in ADOX, a Column object keeps its own Type; the Type argument is for a name.
        Public Sub Append(ByVal Item As Object, Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional ByVal DefinedSize As Integer = 0)
            If TypeOf Item Is Column Then
                Add(Item)
            Else
                Add(New Column With {.Name = Item, .Type = Type, .DefinedSize = DefinedSize})
            End If
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal Index As Object) As Column
            Get
                If Not TypeOf Index Is String Then Return MyBase.Item(CInt(Index))
                ' A name that is not found gives Nothing here, unlike ADOX, which raises an error.
                Return Find(Function(c) String.Compare(c.Name, Index, True) = 0)
            End Get
        End Property
    End Class

    Public Class Key
        Public Property Name As String
        Public Property Type As KeyTypeEnum
        Public ReadOnly Property Columns As New Columns
        Public Property RelatedTable As String
        Friend RelatedColumn As String
    End Class

    Public Class Keys
        Inherits List(Of Key)
        Private ReadOnly mTable As Table

        Friend Sub New(ByVal Table As Table)
            mTable = Table
        End Sub

        ' On a table that already exists, SQLite cannot add a key, so the table is rebuilt with it.
        Public Sub Append(ByVal Name As String, ByVal Type As KeyTypeEnum, ByVal Column As String, Optional ByVal RelatedTable As String = "", Optional ByVal RelatedColumn As String = "")
            ' Takes only a key name here; ADOX's Keys.Append also accepts a Key object.
            Dim k As New Key With {.Name = Name, .Type = Type, .RelatedTable = RelatedTable, .RelatedColumn = RelatedColumn}
            k.Columns.Append(Column)
            Add(k)
            If mTable.Catalog IsNot Nothing Then mTable.Catalog.Rebuild(mTable)
        End Sub
    End Class

    Public Class Table
        Public Property Name As String
        Public ReadOnly Property Columns As New Columns
        Public ReadOnly Property Keys As Keys
        Friend Catalog As Catalog

        Public Sub New()
            Keys = New Keys(Me)
        End Sub

        Friend Function CreateStatement(ByVal TableName As String) As String
            Dim defs As List(Of String) = Columns.Select(Function(c) c.Definition).ToList
            For Each k As Key In Keys
                Dim cols As String = String.Join(", ", k.Columns.Select(Function(c) Catalog.Quote(c.Name)))
                Select Case k.Type
                    Case KeyTypeEnum.adKeyPrimary
                        ' An autoincrement column is already the primary key.
                        If Not defs.Exists(Function(d) d.EndsWith("AUTOINCREMENT")) Then defs.Add("PRIMARY KEY (" & cols & ")")
                    Case KeyTypeEnum.adKeyUnique
                        defs.Add("UNIQUE (" & cols & ")")
                    Case KeyTypeEnum.adKeyForeign
                        defs.Add("FOREIGN KEY (" & cols & ") REFERENCES " & Catalog.Quote(k.RelatedTable) & " (" & Catalog.Quote(k.RelatedColumn) & ")")
                End Select
            Next
            Return "CREATE TABLE " & Catalog.Quote(TableName) & " (" & String.Join(", ", defs) & ")"
        End Function
    End Class

    Public Class Tables
        Inherits List(Of Table)
        Private ReadOnly mCatalog As Catalog

        Friend Sub New(ByVal Catalog As Catalog)
            mCatalog = Catalog
        End Sub

        Public Overloads Sub Append(ByVal Item As Table)
            mCatalog.ActiveConnection.Execute(Item.CreateStatement(Item.Name))
            Item.Catalog = mCatalog
            Add(Item)
        End Sub
    End Class

    Public Class Catalog
        Private mConnection As ADODB.Connection
        Public ReadOnly Property Tables As Tables

        Public Sub New()
            Tables = New Tables(Me)
        End Sub

        ' Setting the connection reads the tables of the database; SQLite's own tables are left out.
        Public Property ActiveConnection As ADODB.Connection
            Get
                Return mConnection
            End Get
            Set(ByVal value As ADODB.Connection)
                mConnection = value
                Tables.Clear()
                If value Is Nothing Then Return
                ' Only tables are listed here. ADOX's Tables also holds views and system tables,
                ' told apart by Table.Type.
                For Each t As DataRow In value.Query("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite!_%' ESCAPE '!' ORDER BY name").Rows
                    Dim aTable As New Table With {.Name = t("name"), .Catalog = Me}
                    ' Only the primary key is read here. ADOX's Keys also lists the table's
                    ' foreign and unique keys.
                    Dim pk As New Key With {.Name = "PrimaryKey", .Type = KeyTypeEnum.adKeyPrimary}
                    For Each c As DataRow In value.Query("SELECT name, type FROM pragma_table_info(?) ORDER BY cid", aTable.Name).Rows
                        ' Autoincrement is always False for columns read here, whereas ADOX
                        ' reports it for autoincrement columns.
                        aTable.Columns.Add(Column.FromDeclared(c("name"), c("type")))
                    Next
                    For Each c As DataRow In value.Query("SELECT name FROM pragma_table_info(?) WHERE pk > 0 ORDER BY pk", aTable.Name).Rows
                        pk.Columns.Append(c("name"))
                    Next
                    If pk.Columns.Count > 0 Then aTable.Keys.Add(pk)
                    Tables.Add(aTable)
                Next
            End Set
        End Property

        Friend Shared Function Quote(ByVal Name As String) As String
            Return """" & Replace(Name, """", """""") & """"
        End Function

        ' Builds the table anew from its definition and copies its rows over.
        Friend Sub Rebuild(ByVal aTable As Table)
            Dim newName As String = aTable.Name & "_rebuild"
            mConnection.Execute("PRAGMA foreign_keys = OFF")
            mConnection.Execute(aTable.CreateStatement(newName))
            mConnection.Execute("INSERT INTO " & Quote(newName) & " SELECT * FROM " & Quote(aTable.Name))
            mConnection.Execute("DROP TABLE " & Quote(aTable.Name))
            mConnection.Execute("ALTER TABLE " & Quote(newName) & " RENAME TO " & Quote(aTable.Name))
            mConnection.Execute("PRAGMA foreign_keys = ON")
        End Sub
    End Class

    Public Class CatalogClass
        Inherits Catalog
    End Class
End Namespace
