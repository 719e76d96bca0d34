Partial Class frmError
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmError))
        Me.lblProgramError = New System.Windows.Forms.Label
        Me.lblVersionCaption = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblStackCaption = New System.Windows.Forms.Label
        Me.txtStackTrace = New System.Windows.Forms.TextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblDescriptionCaption = New System.Windows.Forms.Label
        Me.btContinue = New System.Windows.Forms.Button
        Me.btReport = New System.Windows.Forms.Button
        Me.btEmail = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblProgramError
        '
        resources.ApplyResources(Me.lblProgramError, "lblProgramError")
        Me.lblProgramError.Name = "lblProgramError"
        '
        'lblVersionCaption
        '
        resources.ApplyResources(Me.lblVersionCaption, "lblVersionCaption")
        Me.lblVersionCaption.Name = "lblVersionCaption"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.SystemColors.Window
        Me.lblVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Name = "lblVersion"
        '
        'lblStackCaption
        '
        resources.ApplyResources(Me.lblStackCaption, "lblStackCaption")
        Me.lblStackCaption.Name = "lblStackCaption"
        '
        'txtStackTrace
        '
        resources.ApplyResources(Me.txtStackTrace, "txtStackTrace")
        Me.txtStackTrace.Name = "txtStackTrace"
        Me.txtStackTrace.ReadOnly = True
        Me.txtStackTrace.TabStop = False
        '
        'lblDescription
        '
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.BackColor = System.Drawing.SystemColors.Window
        Me.lblDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescription.Name = "lblDescription"
        '
        'lblDescriptionCaption
        '
        resources.ApplyResources(Me.lblDescriptionCaption, "lblDescriptionCaption")
        Me.lblDescriptionCaption.Name = "lblDescriptionCaption"
        '
        'btContinue
        '
        resources.ApplyResources(Me.btContinue, "btContinue")
        Me.btContinue.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btContinue.Name = "btContinue"
        '
        'btReport
        '
        resources.ApplyResources(Me.btReport, "btReport")
        Me.btReport.Name = "btReport"
        '
        'btEmail
        '
        resources.ApplyResources(Me.btEmail, "btEmail")
        Me.btEmail.Name = "btEmail"
        '
        'frmError
        '
        Me.AcceptButton = Me.btContinue
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btContinue
        Me.Controls.Add(Me.btEmail)
        Me.Controls.Add(Me.btReport)
        Me.Controls.Add(Me.btContinue)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblDescriptionCaption)
        Me.Controls.Add(Me.txtStackTrace)
        Me.Controls.Add(Me.lblStackCaption)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblVersionCaption)
        Me.Controls.Add(Me.lblProgramError)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmError"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProgramError As System.Windows.Forms.Label
    Friend WithEvents lblVersionCaption As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblStackCaption As System.Windows.Forms.Label
    Friend WithEvents txtStackTrace As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblDescriptionCaption As System.Windows.Forms.Label
    Friend WithEvents btContinue As System.Windows.Forms.Button
    Friend WithEvents btReport As System.Windows.Forms.Button
    Friend WithEvents btEmail As System.Windows.Forms.Button
End Class
