Partial Class frmSplash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tmrUnload As System.Windows.Forms.Timer
    Friend WithEvents lblMldb As System.Windows.Forms.Label
    Friend WithEvents lblLicensedTo As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.tmrUnload = New System.Windows.Forms.Timer(Me.components)
        Me.lblMldb = New System.Windows.Forms.Label()
        Me.lblLicensedTo = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMldb
        '
        resources.ApplyResources(Me.lblMldb, "lblMldb")
        Me.lblMldb.ForeColor = System.Drawing.Color.Navy
        Me.lblMldb.Name = "lblMldb"
        '
        'lblLicensedTo
        '
        Me.lblLicensedTo.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.lblLicensedTo, "lblLicensedTo")
        Me.lblLicensedTo.Name = "lblLicensedTo"
        '
        'lblVersion
        '
        Me.lblVersion.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Name = "lblVersion"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'frmSplash
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblLicensedTo)
        Me.Controls.Add(Me.lblMldb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSplash"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
