<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmExcel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExcel))
        Me.btHelp = New System.Windows.Forms.Button
        Me.btNext = New System.Windows.Forms.Button
        Me.btBack = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.btFinish = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle1 = New System.Windows.Forms.Label
        Me.rbExport = New System.Windows.Forms.RadioButton
        Me.rbImport = New System.Windows.Forms.RadioButton
        Me.lblFile = New System.Windows.Forms.Label
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.btBrowse = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblTitle2 = New System.Windows.Forms.Label
        Me.dgWorksheets = New System.Windows.Forms.DataGridView
        Me.colWorksheet = New MLDB.clsDvgCheckboxTextColumn
        Me.colTableAndColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bsWorksheets = New System.Windows.Forms.BindingSource(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgWorksheets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsWorksheets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btHelp
        '
        resources.ApplyResources(Me.btHelp, "btHelp")
        Me.btHelp.Name = "btHelp"
        '
        'btNext
        '
        resources.ApplyResources(Me.btNext, "btNext")
        Me.btNext.Name = "btNext"
        '
        'btBack
        '
        resources.ApplyResources(Me.btBack, "btBack")
        Me.btBack.Name = "btBack"
        '
        'btCancel
        '
        resources.ApplyResources(Me.btCancel, "btCancel")
        Me.btCancel.Name = "btCancel"
        '
        'btFinish
        '
        resources.ApplyResources(Me.btFinish, "btFinish")
        Me.btFinish.Name = "btFinish"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTitle1)
        Me.Panel1.Controls.Add(Me.rbExport)
        Me.Panel1.Controls.Add(Me.rbImport)
        Me.Panel1.Controls.Add(Me.lblFile)
        Me.Panel1.Controls.Add(Me.txtFile)
        Me.Panel1.Controls.Add(Me.btBrowse)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lblTitle1
        '
        resources.ApplyResources(Me.lblTitle1, "lblTitle1")
        Me.lblTitle1.Name = "lblTitle1"
        '
        'rbExport
        '
        resources.ApplyResources(Me.rbExport, "rbExport")
        Me.rbExport.Checked = True
        Me.rbExport.Name = "rbExport"
        '
        'rbImport
        '
        resources.ApplyResources(Me.rbImport, "rbImport")
        Me.rbImport.Name = "rbImport"
        '
        'lblFile
        '
        resources.ApplyResources(Me.lblFile, "lblFile")
        Me.lblFile.Name = "lblFile"
        '
        'txtFile
        '
        resources.ApplyResources(Me.txtFile, "txtFile")
        Me.txtFile.Name = "txtFile"
        '
        'btBrowse
        '
        resources.ApplyResources(Me.btBrowse, "btBrowse")
        Me.btBrowse.Name = "btBrowse"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgWorksheets)
        Me.Panel2.Controls.Add(Me.lblTitle2)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'lblTitle2
        '
        resources.ApplyResources(Me.lblTitle2, "lblTitle2")
        Me.lblTitle2.Name = "lblTitle2"
        '
        'dgWorksheets
        '
        resources.ApplyResources(Me.dgWorksheets, "dgWorksheets")
        Me.dgWorksheets.AllowUserToAddRows = False
        Me.dgWorksheets.AllowUserToDeleteRows = False
        Me.dgWorksheets.AutoGenerateColumns = False
        Me.dgWorksheets.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgWorksheets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgWorksheets.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWorksheet, Me.colTableAndColumn})
        Me.dgWorksheets.DataSource = Me.bsWorksheets
        Me.dgWorksheets.Name = "dgWorksheets"
        Me.dgWorksheets.RowHeadersVisible = False
        Me.dgWorksheets.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colWorksheet
        '
        Me.colWorksheet.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colWorksheet.DataPropertyName = "WorksheetNameAndEnabled"
        resources.ApplyResources(Me.colWorksheet, "colWorksheet")
        Me.colWorksheet.Name = "colWorksheet"
        Me.colWorksheet.ReadOnly = True
        '
        'colTableAndColumn
        '
        Me.colTableAndColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colTableAndColumn.DataPropertyName = "TableAndColumn"
        resources.ApplyResources(Me.colTableAndColumn, "colTableAndColumn")
        Me.colTableAndColumn.Name = "colTableAndColumn"
        Me.colTableAndColumn.ReadOnly = True
        '
        'bsWorksheets
        '
        Me.bsWorksheets.DataSource = GetType(MLDB.clsWorksheetListItem)
        '
        'frmExcel
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btNext)
        Me.Controls.Add(Me.btBack)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btFinish)
        Me.Controls.Add(Me.btHelp)
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.MaximizeBox = False
        Me.Name = "frmExcel"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgWorksheets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsWorksheets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btHelp As System.Windows.Forms.Button
    Friend WithEvents btNext As System.Windows.Forms.Button
    Friend WithEvents btBack As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btFinish As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents rbExport As System.Windows.Forms.RadioButton
    Friend WithEvents rbImport As System.Windows.Forms.RadioButton
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btBrowse As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle2 As System.Windows.Forms.Label
    Friend WithEvents dgWorksheets As System.Windows.Forms.DataGridView
    Friend WithEvents colWorksheet As MLDB.clsDvgCheckboxTextColumn
    Friend WithEvents colTableAndColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bsWorksheets As System.Windows.Forms.BindingSource
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
