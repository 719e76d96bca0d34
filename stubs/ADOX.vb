' SKELETON (compile surface only) - owned by the DB stand-in helper, to be replaced.
Namespace Global.ADOX
    Public Enum DataTypeEnum
        adInteger = 3
        adVarWChar = 202
        adLongVarWChar = 203
        adLongVarChar = 201
        adLongVarBinary = 205
        adVarBinary = 204
        adVarChar = 200
        adWChar = 130
        adChar = 129
    End Enum
    Public Enum KeyTypeEnum
        adKeyPrimary = 1
        adKeyForeign = 2
        adKeyUnique = 3
    End Enum
    Public Class [Property]
        Public Property Value As Object
    End Class
    Public Class Column
        Public Property Name As String
        Public Property Type As DataTypeEnum
        Public Property ParentCatalog As Catalog
        Default Public ReadOnly Property Properties(ByVal Name As String) As [Property]
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class
    Public Class Columns
        Inherits List(Of Column)
        Public Overloads Sub Append(ByVal Item As Object, Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional ByVal DefinedSize As Integer = 0)
        End Sub
        Default Public Overloads ReadOnly Property Item(ByVal Index As Object) As Column
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class
    Public Class Key
        Public Property Type As KeyTypeEnum
        Public Property Columns As New Columns
    End Class
    Public Class Keys
        Inherits List(Of Key)
        Public Sub Append(ByVal Name As String, ByVal Type As KeyTypeEnum, ByVal Column As String, Optional ByVal RelatedTable As String = "", Optional ByVal RelatedColumn As String = "")
        End Sub
    End Class
    Public Class Table
        Public Property Name As String
        Public Property Columns As New Columns
        Public Property Keys As New Keys
    End Class
    Public Class Tables
        Inherits List(Of Table)
        Public Overloads Sub Append(ByVal Item As Table)
        End Sub
    End Class
    Public Class Catalog
        Public Property ActiveConnection As ADODB.Connection
        Public Property Tables As New Tables
    End Class
    Public Class CatalogClass
        Inherits Catalog
    End Class
End Namespace
