<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlLanguageList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents cboSupportedLocales As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optSystemLocale As System.Windows.Forms.RadioButton
    Friend WithEvents optEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents optNative As System.Windows.Forms.RadioButton
    Friend WithEvents optRfc1766 As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents TT As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlLanguageList))
        Me.cboSupportedLocales = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.optRfc1766 = New System.Windows.Forms.RadioButton
        Me.optNative = New System.Windows.Forms.RadioButton
        Me.optSystemLocale = New System.Windows.Forms.RadioButton
        Me.optEnglish = New System.Windows.Forms.RadioButton
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboSupportedLocales
        '
        resources.ApplyResources(Me.cboSupportedLocales, "cboSupportedLocales")
        Me.cboSupportedLocales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSupportedLocales.Name = "cboSupportedLocales"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optRfc1766)
        Me.Panel1.Controls.Add(Me.optNative)
        Me.Panel1.Controls.Add(Me.optSystemLocale)
        Me.Panel1.Controls.Add(Me.optEnglish)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'optRfc1766
        '
        resources.ApplyResources(Me.optRfc1766, "optRfc1766")
        Me.optRfc1766.Name = "optRfc1766"
        '
        'optNative
        '
        resources.ApplyResources(Me.optNative, "optNative")
        Me.optNative.Name = "optNative"
        '
        'optSystemLocale
        '
        resources.ApplyResources(Me.optSystemLocale, "optSystemLocale")
        Me.optSystemLocale.Name = "optSystemLocale"
        '
        'optEnglish
        '
        resources.ApplyResources(Me.optEnglish, "optEnglish")
        Me.optEnglish.Name = "optEnglish"
        '
        'ctlLanguageList
        '
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cboSupportedLocales)
        Me.Name = "ctlLanguageList"
        resources.ApplyResources(Me, "$this")
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
