' SKELETON - to be replaced by the form's owner.
Friend Class frmExcel
    Inherits Form
    Friend Function ShowExcelDialog() As DialogResult
        Return ShowDialog()
    End Function
End Class
