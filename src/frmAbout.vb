' SKELETON - to be replaced by the form's owner.
Friend Class frmAbout
    Inherits Form
    Friend Function ShowAboutBox() As DialogResult
        Return ShowDialog()
    End Function
End Class
