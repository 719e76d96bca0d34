' SKELETON - to be replaced by the form's owner.
Friend Class frmAddLanguage
    Inherits Form
    Friend Function ShowAddDialog() As DialogResult
        Return ShowDialog()
    End Function
End Class
