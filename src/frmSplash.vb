' Splash form that shows the version and license owner in the current UI language, closes itself
' after four seconds or on a click, and relabels itself on each language change until disposed.
Imports MlRuntime.MlRuntime

Friend Class frmSplash

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        AddHandler LanguageChanged, AddressOf ml_UpdateControls

    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = ml_string(122, "Version ") + VersionString
        lblLicensedTo.Text = ml_string(123, "Licensed to ") + ProgramSettings.LicenseOwner

        ' 4000 ms, so the form closes about four seconds after loading unless clicked first.
        tmrUnload.Interval = 4000
        tmrUnload.Enabled = True
    End Sub

    Private Sub tmrUnload_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUnload.Tick
        ' Stopping the timer before Close keeps a later tick from closing again.
        tmrUnload.Enabled = False
        Close()
    End Sub

    Private Sub frmSplash_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        tmrUnload.Enabled = False
        Close()
    End Sub

    Private Sub frmSplash_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim p As New Pen(Color.Navy, 1)
        ' Inset 5 pixels per side, e.g. a 400x300 client area gets a 390x290 frame at (5,5).
        e.Graphics.DrawRectangle(p, 5, 5, Me.ClientSize.Width - 10, Me.ClientSize.Height - 10)

        p.Dispose()
    End Sub

    Protected Overridable Sub ml_UpdateControls()
        'Update the on screen controls with the UI translated values...
        Me.lblLicensedTo.Text = ml_string(123, "Licensed to ") + ProgramSettings.LicenseOwner
        Me.lblMldb.Text = ml_string(5, "Multi-Language Database")
        Me.lblVersion.Text = ml_string(122, "Version ") + VersionString

    End Sub

    Private Sub frmSplash_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Detaching keeps LanguageChanged from calling ml_UpdateControls on this disposed form's
        ' labels.
        RemoveHandler LanguageChanged, AddressOf ml_UpdateControls
    End Sub
End Class
