' SKELETON (compile surface only) - owned by the DB stand-in helper, to be replaced.
Namespace Global.ADODB
    Public Enum ObjectStateEnum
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
    Public Class Properties
        Default Public ReadOnly Property Item(ByVal Index As Object) As [Property]
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class
    Public Class Connection
        Public Property ConnectionString As String
        Public Property CursorLocation As CursorLocationEnum
        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return ObjectStateEnum.adStateClosed
            End Get
        End Property
        Public ReadOnly Property Properties As Properties
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public Sub Open(Optional ByVal ConnectionString As String = "")
            Throw New NotImplementedException()
        End Sub
        Public Sub Close()
        End Sub
        Public Function Execute(ByVal CommandText As String) As Object
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
