<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.lblMldb = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblLicensedTo = New System.Windows.Forms.Label
        Me.btOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMldb
        '
        resources.ApplyResources(Me.lblMldb, "lblMldb")
        Me.lblMldb.ForeColor = System.Drawing.Color.Navy
        Me.lblMldb.Name = "lblMldb"
        '
        'lblVersion
        '
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Name = "lblVersion"
        '
        'lblLicensedTo
        '
        resources.ApplyResources(Me.lblLicensedTo, "lblLicensedTo")
        Me.lblLicensedTo.Name = "lblLicensedTo"
        '
        'btOK
        '
        resources.ApplyResources(Me.btOK, "btOK")
        Me.btOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btOK.Name = "btOK"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.btOK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btOK
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.lblLicensedTo)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblMldb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "frmAbout"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMldb As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblLicensedTo As System.Windows.Forms.Label
    Friend WithEvents btOK As System.Windows.Forms.Button
End Class
