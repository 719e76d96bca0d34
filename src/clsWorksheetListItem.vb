''' <summary>
''' Holds one worksheet entry with the table-and-column it maps to, a column number that defaults to
''' -1 and an enabled flag that defaults to true. WorksheetNameAndEnabled returns the flag and
''' worksheet name as a new pair for a checkbox text cell; assigning a pair back copies only the
''' flag and leaves the worksheet name as it was.
''' </summary>
Friend Class clsWorksheetListItem
    Private mWorksheet As String
    Private mColumnId As Integer
    Private mTableAndColumn As String
    Private mEnabled As Boolean

    Public Sub New(Worksheet As String, TableAndColumn As String, Optional ColumnId As Integer = -1, Optional Enabled As Boolean = True)

        mWorksheet = Worksheet
        mTableAndColumn = TableAndColumn
        mColumnId = ColumnId
        mEnabled = Enabled

    End Sub
    Public ReadOnly Property Worksheet As String
        Get
            Return mWorksheet
        End Get

    End Property
    Public ReadOnly Property ColumnId As Integer
        Get
            Return mColumnId
        End Get
    End Property
    Public Property TableAndColumn As String
        Get
            Return mTableAndColumn
        End Get
        Set(value As String)
            mTableAndColumn = value
        End Set
    End Property
    Public Property Enabled As Boolean
        Get
            Return mEnabled
        End Get
        Set(value As Boolean)
            mEnabled = value
        End Set
    End Property

    Public Property WorksheetNameAndEnabled As clsBooleanAndText
        Get
            Return New clsBooleanAndText(mEnabled, mWorksheet)
        End Get
        Set(value As clsBooleanAndText)
            mEnabled = value.BooleanValue
        End Set
    End Property
End Class
