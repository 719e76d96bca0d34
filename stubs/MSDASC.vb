' Stands in for MSDASC, the COM library "Microsoft OLE DB Service Component" and its Data Link
' dialog: a small dialog asks for the database file and gives an unopened ADODB.Connection whose
' connection string names it with the Jet provider, or Nothing on Cancel.
Namespace Global.MSDASC
    Public Class DataLinks
        Public Function PromptNew() As Object
            Using dlg As New Form, lbl As New Label, txt As New TextBox, btBrowse As New Button, btOK As New Button, btCancel As New Button
                dlg.Text = "Data Link Properties"
                dlg.FormBorderStyle = FormBorderStyle.FixedDialog
                dlg.MaximizeBox = False
                dlg.MinimizeBox = False
                dlg.StartPosition = FormStartPosition.CenterParent
                dlg.ClientSize = New Size(420, 100)
                lbl.SetBounds(12, 12, 300, 16)
                lbl.Text = "Database file:"
                txt.SetBounds(12, 32, 310, 20)
                btBrowse.SetBounds(330, 30, 80, 24)
                btBrowse.Text = "Browse..."
                btOK.SetBounds(250, 66, 75, 24)
                btOK.Text = "OK"
                btOK.DialogResult = DialogResult.OK
                btCancel.SetBounds(335, 66, 75, 24)
                btCancel.Text = "Cancel"
                btCancel.DialogResult = DialogResult.Cancel
                dlg.Controls.AddRange(New Control() {lbl, txt, btBrowse, btOK, btCancel})
                dlg.AcceptButton = btOK
                dlg.CancelButton = btCancel
                AddHandler btBrowse.Click, Sub()
                                               Using ofd As New OpenFileDialog
                                                   If ofd.ShowDialog(dlg) = DialogResult.OK Then txt.Text = ofd.FileName
                                               End Using
                                           End Sub
                If dlg.ShowDialog() = DialogResult.OK AndAlso txt.Text <> "" Then
                    Return New ADODB.Connection With {.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txt.Text}
                End If
                Return Nothing
            End Using
        End Function
    End Class

    Public Class DataLinksClass
        Inherits DataLinks
    End Class
End Namespace
