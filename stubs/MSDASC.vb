' SKELETON (compile surface only) - owned by the DB stand-in helper, to be replaced.
Namespace Global.MSDASC
    Public Class DataLinks
        Public Function PromptNew() As Object
            Return Nothing
        End Function
    End Class
    Public Class DataLinksClass
        Inherits DataLinks
    End Class
End Namespace
Namespace Global.stdole
    Public Class StdPicture
    End Class
End Namespace
