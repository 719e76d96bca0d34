Imports MlRuntime

Friend Class frmAddLanguage
    Private Response As DialogResult

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The event is shared, so the handler is removed again in frmAddLanguage_Disposed.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    ''' <summary>
    ''' Returns OK only when OK added a language. Cancel, the title bar or a language that is
    ''' already present return Cancel.
    ''' </summary>
    Friend Function ShowAddDialog() As DialogResult
        Response = DialogResult.Cancel
        Me.ShowDialog()
        Return Response
    End Function

#Region "Buttons"
    Private Sub btOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btOK.Click
        Dim culture As System.Globalization.CultureInfo = LangList.SelectedCulture
        Dim languageRow As MldbDataSet.mldbLanguagesRow = Nothing

        ' AddLanguage itself tells the user when the language is already present. The dialog then
        ' stays open for another choice.
        If Not culture Is Nothing AndAlso dsMldb.AddLanguage(culture.LCID, culture.EnglishName, True, languageRow) Then
            Response = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btCancel.Click
        Response = DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Language"
    Protected Overridable Sub ml_UpdateControls()
        Me.Text = ml_string(230, "Add Language")
        btOK.Text = ml_string(231, "OK")
        btCancel.Text = ml_string(18, "Cancel")
    End Sub

    Private Sub frmAddLanguage_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub
#End Region
End Class
