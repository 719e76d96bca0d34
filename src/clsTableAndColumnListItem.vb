''' <summary>
''' Holds one table-and-column entry with its key column, a column number and an enabled flag that
''' defaults to true. TableAndEnabled returns the flag and table name as a new pair for a checkbox
''' text cell; assigning a pair back copies only its flag, so the table name cannot be changed that
''' way.
''' </summary>
Friend Class clsTableAndColumnListItem
    Private mTable As String
    Private mColumn As String
    Private mKeyColumn As String
    Private mColumnId As Integer
    Private mEnabled As Boolean

    Public Sub New(Table As String, Column As String, KeyColumn As String, ColumnId As Integer, Optional Enabled As Boolean = True)
        mTable = Table
        mColumn = Column
        mKeyColumn = KeyColumn
        mColumnId = ColumnId
        mEnabled = Enabled
    End Sub
    Public ReadOnly Property Table As String
        Get
            Return mTable
        End Get
    End Property
    Public ReadOnly Property Column As String
        Get
            Return mColumn
        End Get
    End Property
    Public ReadOnly Property KeyColumn As String
        Get
            Return mKeyColumn
        End Get
    End Property
    Public ReadOnly Property ColumnId As Integer
        Get
            Return mColumnId
        End Get
    End Property
    Public Property Enabled As Boolean
        Get
            Return mEnabled
        End Get
        Set(value As Boolean)
            mEnabled = value
        End Set
    End Property
    Public Property TableAndEnabled As clsBooleanAndText
        Get
            Return New clsBooleanAndText(mEnabled, mTable)
        End Get
        Set(value As clsBooleanAndText)
            mEnabled = value.BooleanValue
        End Set

    End Property

End Class
