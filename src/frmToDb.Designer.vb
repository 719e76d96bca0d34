<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToDb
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmToDb))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btNext = New System.Windows.Forms.Button()
        Me.btBack = New System.Windows.Forms.Button()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btFinish = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgTables = New System.Windows.Forms.DataGridView()
        Me.EnabledDataGridViewCheckBoxColumn = New MLDB.clsDvgCheckboxColumn()
        Me.colTable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bsTableAndColumn = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblTitle1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgLanguages = New System.Windows.Forms.DataGridView()
        Me.LanguageNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New MLDB.clsDvgBooleanTextColumn()
        Me.bsLanguages = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblTitle2 = New System.Windows.Forms.Label()
        Me.btHelp = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgSummary = New System.Windows.Forms.DataGridView()
        Me.TableDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bsSummaryList = New System.Windows.Forms.BindingSource(Me.components)
        Me.spCopying = New MLDB.SmoothProgress()
        Me.chkIgnoreEmptyStrings = New System.Windows.Forms.CheckBox()
        Me.btStart = New System.Windows.Forms.Button()
        Me.lblStoreIn = New System.Windows.Forms.Label()
        Me.lblCopy = New System.Windows.Forms.Label()
        Me.lblLanguageName = New System.Windows.Forms.Label()
        Me.lblTitle3 = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1.SuspendLayout()
        CType(Me.dgTables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTableAndColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgLanguages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsLanguages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.dgSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsSummaryList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.dgTables)
        Me.Panel1.Controls.Add(Me.lblTitle1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgTables
        '
        resources.ApplyResources(Me.dgTables, "dgTables")
        Me.dgTables.AutoGenerateColumns = False
        Me.dgTables.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgTables.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgTables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EnabledDataGridViewCheckBoxColumn, Me.colTable, Me.Column})
        Me.dgTables.DataSource = Me.bsTableAndColumn
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgTables.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgTables.Name = "dgTables"
        Me.dgTables.RowHeadersVisible = False
        Me.dgTables.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'EnabledDataGridViewCheckBoxColumn
        '
        Me.EnabledDataGridViewCheckBoxColumn.DataPropertyName = "Enabled"
        resources.ApplyResources(Me.EnabledDataGridViewCheckBoxColumn, "EnabledDataGridViewCheckBoxColumn")
        Me.EnabledDataGridViewCheckBoxColumn.Name = "EnabledDataGridViewCheckBoxColumn"
        Me.EnabledDataGridViewCheckBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'colTable
        '
        Me.colTable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colTable.DataPropertyName = "Table"
        resources.ApplyResources(Me.colTable, "colTable")
        Me.colTable.Name = "colTable"
        Me.colTable.ReadOnly = True
        Me.colTable.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Column
        '
        Me.Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column.DataPropertyName = "Column"
        resources.ApplyResources(Me.Column, "Column")
        Me.Column.Name = "Column"
        Me.Column.ReadOnly = True
        '
        'bsTableAndColumn
        '
        Me.bsTableAndColumn.DataSource = GetType(MLDB.clsTableAndColumnListItem)
        '
        'lblTitle1
        '
        resources.ApplyResources(Me.lblTitle1, "lblTitle1")
        Me.lblTitle1.Name = "lblTitle1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgLanguages)
        Me.Panel2.Controls.Add(Me.lblTitle2)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgLanguages
        '
        resources.ApplyResources(Me.dgLanguages, "dgLanguages")
        Me.dgLanguages.AutoGenerateColumns = False
        Me.dgLanguages.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgLanguages.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgLanguages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgLanguages.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LanguageNameDataGridViewTextBoxColumn, Me.Column2})
        Me.dgLanguages.DataSource = Me.bsLanguages
        Me.dgLanguages.MultiSelect = False
        Me.dgLanguages.Name = "dgLanguages"
        Me.dgLanguages.RowHeadersVisible = False
        Me.dgLanguages.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'LanguageNameDataGridViewTextBoxColumn
        '
        Me.LanguageNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LanguageNameDataGridViewTextBoxColumn.DataPropertyName = "LanguageName"
        resources.ApplyResources(Me.LanguageNameDataGridViewTextBoxColumn, "LanguageNameDataGridViewTextBoxColumn")
        Me.LanguageNameDataGridViewTextBoxColumn.Name = "LanguageNameDataGridViewTextBoxColumn"
        Me.LanguageNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.DataPropertyName = "Enabled"
        Me.Column2.FalseText = Nothing
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.TrueText = "Original Language"
        '
        'bsLanguages
        '
        Me.bsLanguages.DataSource = GetType(MLDB.clsBooleanAndLanguage)
        '
        'lblTitle2
        '
        resources.ApplyResources(Me.lblTitle2, "lblTitle2")
        Me.lblTitle2.Name = "lblTitle2"
        '
        'btHelp
        '
        resources.ApplyResources(Me.btHelp, "btHelp")
        Me.btHelp.Name = "btHelp"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgSummary)
        Me.Panel3.Controls.Add(Me.spCopying)
        Me.Panel3.Controls.Add(Me.chkIgnoreEmptyStrings)
        Me.Panel3.Controls.Add(Me.btStart)
        Me.Panel3.Controls.Add(Me.lblStoreIn)
        Me.Panel3.Controls.Add(Me.lblCopy)
        Me.Panel3.Controls.Add(Me.lblLanguageName)
        Me.Panel3.Controls.Add(Me.lblTitle3)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'dgSummary
        '
        resources.ApplyResources(Me.dgSummary, "dgSummary")
        Me.dgSummary.AutoGenerateColumns = False
        Me.dgSummary.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgSummary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSummary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TableDataGridViewTextBoxColumn, Me.ColumnDataGridViewTextBoxColumn})
        Me.dgSummary.DataSource = Me.bsSummaryList
        Me.dgSummary.Name = "dgSummary"
        Me.dgSummary.RowHeadersVisible = False
        '
        'TableDataGridViewTextBoxColumn
        '
        Me.TableDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TableDataGridViewTextBoxColumn.DataPropertyName = "Table"
        resources.ApplyResources(Me.TableDataGridViewTextBoxColumn, "TableDataGridViewTextBoxColumn")
        Me.TableDataGridViewTextBoxColumn.Name = "TableDataGridViewTextBoxColumn"
        Me.TableDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ColumnDataGridViewTextBoxColumn
        '
        Me.ColumnDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnDataGridViewTextBoxColumn.DataPropertyName = "Column"
        resources.ApplyResources(Me.ColumnDataGridViewTextBoxColumn, "ColumnDataGridViewTextBoxColumn")
        Me.ColumnDataGridViewTextBoxColumn.Name = "ColumnDataGridViewTextBoxColumn"
        Me.ColumnDataGridViewTextBoxColumn.ReadOnly = True
        '
        'bsSummaryList
        '
        Me.bsSummaryList.DataSource = GetType(MLDB.clsTableAndColumnListItem)
        '
        'spCopying
        '
        resources.ApplyResources(Me.spCopying, "spCopying")
        Me.spCopying.Maximum = 100
        Me.spCopying.Minimum = 0
        Me.spCopying.Name = "spCopying"
        Me.spCopying.ProgressBarColor = System.Drawing.SystemColors.Highlight
        Me.spCopying.Value = 0
        '
        'chkIgnoreEmptyStrings
        '
        resources.ApplyResources(Me.chkIgnoreEmptyStrings, "chkIgnoreEmptyStrings")
        Me.chkIgnoreEmptyStrings.Checked = True
        Me.chkIgnoreEmptyStrings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIgnoreEmptyStrings.Name = "chkIgnoreEmptyStrings"
        '
        'btStart
        '
        resources.ApplyResources(Me.btStart, "btStart")
        Me.btStart.Name = "btStart"
        '
        'lblStoreIn
        '
        resources.ApplyResources(Me.lblStoreIn, "lblStoreIn")
        Me.lblStoreIn.Name = "lblStoreIn"
        '
        'lblCopy
        '
        resources.ApplyResources(Me.lblCopy, "lblCopy")
        Me.lblCopy.Name = "lblCopy"
        '
        'lblLanguageName
        '
        resources.ApplyResources(Me.lblLanguageName, "lblLanguageName")
        Me.lblLanguageName.Name = "lblLanguageName"
        '
        'lblTitle3
        '
        resources.ApplyResources(Me.lblTitle3, "lblTitle3")
        Me.lblTitle3.Name = "lblTitle3"
        '
        'frmToDb
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btNext)
        Me.Controls.Add(Me.btBack)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btFinish)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btHelp)
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.MaximizeBox = False
        Me.Name = "frmToDb"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgTables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTableAndColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgLanguages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsLanguages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsSummaryList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btNext As System.Windows.Forms.Button
    Friend WithEvents btBack As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btFinish As System.Windows.Forms.Button

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle2 As System.Windows.Forms.Label
    Friend WithEvents btHelp As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btStart As System.Windows.Forms.Button
    Friend WithEvents lblStoreIn As System.Windows.Forms.Label
    Friend WithEvents lblCopy As System.Windows.Forms.Label
    Friend WithEvents lblLanguageName As System.Windows.Forms.Label
    Friend WithEvents lblTitle3 As System.Windows.Forms.Label
    Friend WithEvents chkIgnoreEmptyStrings As System.Windows.Forms.CheckBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents bsSummaryList As System.Windows.Forms.BindingSource
    Friend WithEvents bsLanguages As System.Windows.Forms.BindingSource
    Friend WithEvents bsTableAndColumn As System.Windows.Forms.BindingSource
    Friend WithEvents dgTables As System.Windows.Forms.DataGridView
    Friend WithEvents EnabledDataGridViewCheckBoxColumn As MLDB.clsDvgCheckboxColumn
    Friend WithEvents colTable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgLanguages As System.Windows.Forms.DataGridView
    Friend WithEvents LanguageNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As MLDB.clsDvgBooleanTextColumn
    Friend WithEvents dgSummary As System.Windows.Forms.DataGridView
    Friend WithEvents TableDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spCopying As MLDB.SmoothProgress
End Class
