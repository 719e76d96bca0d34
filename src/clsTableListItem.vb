' Wraps an ADOX table for a list, starting with an empty key, an empty key type and selection
' turned off, until SetKey sets all three together. Enabled, read through IEnabled, returns the
' same value as CanBeSelected, so a table stays disabled until SetKey is called with CanBeSelected
' true. TableName and NumberOfColumns read the wrapped table on every call rather than caching.
Imports ADOX


Friend Class clsTableListItem
    Implements IEnabled

    ' purpose is to hide key columns from display in DVG

    Private mPrimaryKey As String
    Private mPrimaryKeyType As String
    Private mCanBeSelected As Boolean
    Private mTable As Table

    Public Sub New(Tab As Table)

        mTable = Tab

        mPrimaryKey = String.Empty
        mPrimaryKeyType = String.Empty
        mCanBeSelected = False

    End Sub
    Public Sub SetKey(KeyColumn As String, KeyType As String, CanBeSelected As Boolean)

        mPrimaryKey = KeyColumn
        mPrimaryKeyType = KeyType
        mCanBeSelected = CanBeSelected

    End Sub

    Public ReadOnly Property Table As Table
        Get
            Return mTable
        End Get
    End Property

    Public ReadOnly Property TableName As String
        Get
            Return mTable.Name
        End Get

    End Property

    Public ReadOnly Property NumberOfColumns As Integer
        Get
            Return mTable.Columns.Count
        End Get

    End Property

    Public ReadOnly Property PrimaryKey As String
        Get
            Return mPrimaryKey
        End Get

    End Property

    Public ReadOnly Property KeyType As String
        Get
            Return mPrimaryKeyType
        End Get

    End Property

    Public ReadOnly Property CanBeSelected As Boolean
        Get
            Return mCanBeSelected
        End Get
    End Property

    Public ReadOnly Property Enabled As Boolean Implements IEnabled.Enabled
        Get
            Return mCanBeSelected
        End Get
    End Property
End Class
