''' <summary>
''' Stores one target string and reports whether a given pattern equals it, using Visual Basic
''' string equality rather than wildcard matching.
''' </summary>
Class StringMatch
    Private mTarget As String

    Sub New(ByVal Target As String)
        Me.mTarget = Target
    End Sub

    Function Matches(ByVal Pattern As String) As Boolean
        Return Pattern = mTarget
    End Function
End Class
