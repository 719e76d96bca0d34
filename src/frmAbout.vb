Imports MlRuntime.MlRuntime

Friend Class frmAbout

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Keeps the texts current when the UI language changes while the form exists.
        AddHandler LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    ''' <summary>
    ''' Shows the program name, version and licence owner as the splash shows them; OK closes.
    ''' </summary>
    Friend Function ShowAboutBox() As DialogResult
        ' Sets the texts before the first show, because the handler reacts only to later language
        ' changes.
        ml_UpdateControls()
        Return Me.ShowDialog()
    End Function

    Protected Overridable Sub ml_UpdateControls()
        Me.Text = ml_string(241, "About")
        lblMldb.Text = ml_string(5, "Multi-Language Database")
        lblVersion.Text = ml_string(122, "Version ") + VersionString
        lblLicensedTo.Text = ml_string(123, "Licensed to ") + ProgramSettings.LicenseOwner
        btOK.Text = ml_string(231, "OK")
    End Sub

    Private Sub frmAbout_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Without this, the event would keep a reference to the disposed form.
        RemoveHandler LanguageChanged, AddressOf ml_UpdateControls
    End Sub
End Class
