' Wraps an ADOX column for a list, caching its name and the name of its data type, and enables it
' only when the type is one of the character or binary types listed in the constructor.
' NameAndIsKey builds a new flag-and-text pair from IsKey and the name on every read, so toggling
' that pair leaves IsKey unchanged.
Imports ADOX

Friend Class clsColumnListItem
    Implements IEnabled

    Private mIsKey As Boolean
    Private mName As String
    Private mDataType As String
    Private mCanBeSelected As Boolean
    Private mCol As Column

    Public Sub New(Col As Column)

        mCol = Col

        mName = Col.Name
        ' GetName is given the runtime enum type of Col.Type, so DataType holds a member name such
        ' as adVarWChar rather than a number.
        mDataType = System.Enum.GetName(Col.Type.GetType, Col.Type)

        Select Case Col.Type
            Case DataTypeEnum.adLongVarChar, DataTypeEnum.adLongVarBinary, DataTypeEnum.adVarWChar, DataTypeEnum.adVarBinary, DataTypeEnum.adVarChar, DataTypeEnum.adWChar, DataTypeEnum.adChar
                mCanBeSelected = True
            Case Else
                mCanBeSelected = False
        End Select
    End Sub
    Public Property IsKey As Boolean
        Get
            Return mIsKey
        End Get
        Set(value As Boolean)
            mIsKey = value
        End Set
    End Property
    Public ReadOnly Property Col As Column
        Get
            Return mCol
        End Get
    End Property

    Public ReadOnly Property NameAndIsKey As clsBooleanAndText
        Get
            Return New clsBooleanAndText(mIsKey, mName)
        End Get
    End Property
    Public ReadOnly Property Name As String
        Get
            Return mName
        End Get

    End Property
    Public ReadOnly Property DataType As String
        Get
            Return mDataType
        End Get

    End Property
    Public ReadOnly Property Enabled As Boolean Implements IEnabled.Enabled
        Get
            Return mCanBeSelected
        End Get

    End Property
End Class
