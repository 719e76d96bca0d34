' SKELETON (compile surface only) - owned by the MlRuntime helper, to be replaced.
Namespace Global.MlRuntime
    Public Class MlRuntime
        Public Shared Event LanguageChanged()
    End Class
    Public Module MLString
        Public Function ml_string(ByVal Id As Integer, ByVal DefaultText As String) As String
            Return DefaultText
        End Function
    End Module
    Public Class SelectLanguage
        Inherits System.Windows.Forms.Form
        Public Sub LoadSettingsAndShow(ByVal ShowDialog As Boolean)
        End Sub
    End Class
End Namespace
