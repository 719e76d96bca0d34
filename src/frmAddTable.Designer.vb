Partial Class frmAddTable
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddTable))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgColumns = New System.Windows.Forms.DataGridView()
        Me.NameAndIsKeyDataGridViewTextBoxColumn = New MLDB.clsDvgTextWithKeySymbolColumn()
        Me.DataType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bsColumns = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblTitle2 = New System.Windows.Forms.Label()
        Me.btNext = New System.Windows.Forms.Button()
        Me.btBack = New System.Windows.Forms.Button()
        Me.btHelp = New System.Windows.Forms.Button()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgTables = New System.Windows.Forms.DataGridView()
        Me.TableNameAndStatusDataGridViewTextBoxColumn = New MLDB.clsDvgBlackOrGrey_clsTableListItem_Column()
        Me.NumberOfColumnsAndStatusDataGridViewTextBoxColumn = New MLDB.clsDvgBlackOrGrey_clsTableListItem_Column()
        Me.PrimaryKeyDataGridViewTextBoxColumn = New MLDB.clsDvgBlackOrGrey_clsTableListItem_Column()
        Me.KeyTypeDataGridViewTextBoxColumn = New MLDB.clsDvgBlackOrGrey_clsTableListItem_Column()
        Me.bsTables = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblTitle1 = New System.Windows.Forms.Label()
        Me.btFinish = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btStart = New System.Windows.Forms.Button()
        Me.lblCopy = New System.Windows.Forms.Label()
        Me.pbCopying = New System.Windows.Forms.ProgressBar()
        Me.lblTitle3 = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel2.SuspendLayout()
        CType(Me.dgColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dgTables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsTables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgColumns)
        Me.Panel2.Controls.Add(Me.lblTitle2)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgColumns
        '
        resources.ApplyResources(Me.dgColumns, "dgColumns")
        Me.dgColumns.AutoGenerateColumns = False
        Me.dgColumns.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgColumns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgColumns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameAndIsKeyDataGridViewTextBoxColumn, Me.DataType})
        Me.dgColumns.DataSource = Me.bsColumns
        Me.dgColumns.MultiSelect = False
        Me.dgColumns.Name = "dgColumns"
        Me.dgColumns.RowHeadersVisible = False
        Me.dgColumns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'NameAndIsKeyDataGridViewTextBoxColumn
        '
        Me.NameAndIsKeyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameAndIsKeyDataGridViewTextBoxColumn.DataPropertyName = "NameAndIsKey"
        Me.NameAndIsKeyDataGridViewTextBoxColumn.FillWeight = 60.0!
        resources.ApplyResources(Me.NameAndIsKeyDataGridViewTextBoxColumn, "NameAndIsKeyDataGridViewTextBoxColumn")
        Me.NameAndIsKeyDataGridViewTextBoxColumn.Name = "NameAndIsKeyDataGridViewTextBoxColumn"
        Me.NameAndIsKeyDataGridViewTextBoxColumn.ReadOnly = True
        Me.NameAndIsKeyDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataType
        '
        Me.DataType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataType.DataPropertyName = "DataType"
        Me.DataType.FillWeight = 40.0!
        resources.ApplyResources(Me.DataType, "DataType")
        Me.DataType.Name = "DataType"
        Me.DataType.ReadOnly = True
        '
        'bsColumns
        '
        Me.bsColumns.DataSource = GetType(MLDB.clsColumnListItem)
        '
        'lblTitle2
        '
        resources.ApplyResources(Me.lblTitle2, "lblTitle2")
        Me.lblTitle2.Name = "lblTitle2"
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
        'btHelp
        '
        resources.ApplyResources(Me.btHelp, "btHelp")
        Me.btHelp.Name = "btHelp"
        '
        'btCancel
        '
        resources.ApplyResources(Me.btCancel, "btCancel")
        Me.btCancel.Name = "btCancel"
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
        Me.dgTables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TableNameAndStatusDataGridViewTextBoxColumn, Me.NumberOfColumnsAndStatusDataGridViewTextBoxColumn, Me.PrimaryKeyDataGridViewTextBoxColumn, Me.KeyTypeDataGridViewTextBoxColumn})
        Me.dgTables.DataSource = Me.bsTables
        Me.dgTables.MultiSelect = False
        Me.dgTables.Name = "dgTables"
        Me.dgTables.RowHeadersVisible = False
        Me.dgTables.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'TableNameAndStatusDataGridViewTextBoxColumn
        '
        Me.TableNameAndStatusDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TableNameAndStatusDataGridViewTextBoxColumn.DataPropertyName = "TableName"
        resources.ApplyResources(Me.TableNameAndStatusDataGridViewTextBoxColumn, "TableNameAndStatusDataGridViewTextBoxColumn")
        Me.TableNameAndStatusDataGridViewTextBoxColumn.Name = "TableNameAndStatusDataGridViewTextBoxColumn"
        Me.TableNameAndStatusDataGridViewTextBoxColumn.ReadOnly = True
        Me.TableNameAndStatusDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'NumberOfColumnsAndStatusDataGridViewTextBoxColumn
        '
        Me.NumberOfColumnsAndStatusDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NumberOfColumnsAndStatusDataGridViewTextBoxColumn.DataPropertyName = "NumberOfColumns"
        Me.NumberOfColumnsAndStatusDataGridViewTextBoxColumn.FillWeight = 25.0!
        resources.ApplyResources(Me.NumberOfColumnsAndStatusDataGridViewTextBoxColumn, "NumberOfColumnsAndStatusDataGridViewTextBoxColumn")
        Me.NumberOfColumnsAndStatusDataGridViewTextBoxColumn.Name = "NumberOfColumnsAndStatusDataGridViewTextBoxColumn"
        Me.NumberOfColumnsAndStatusDataGridViewTextBoxColumn.ReadOnly = True
        Me.NumberOfColumnsAndStatusDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'PrimaryKeyDataGridViewTextBoxColumn
        '
        Me.PrimaryKeyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PrimaryKeyDataGridViewTextBoxColumn.DataPropertyName = "PrimaryKey"
        Me.PrimaryKeyDataGridViewTextBoxColumn.FillWeight = 50.0!
        resources.ApplyResources(Me.PrimaryKeyDataGridViewTextBoxColumn, "PrimaryKeyDataGridViewTextBoxColumn")
        Me.PrimaryKeyDataGridViewTextBoxColumn.Name = "PrimaryKeyDataGridViewTextBoxColumn"
        Me.PrimaryKeyDataGridViewTextBoxColumn.ReadOnly = True
        Me.PrimaryKeyDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'KeyTypeDataGridViewTextBoxColumn
        '
        Me.KeyTypeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.KeyTypeDataGridViewTextBoxColumn.DataPropertyName = "KeyType"
        Me.KeyTypeDataGridViewTextBoxColumn.FillWeight = 50.0!
        resources.ApplyResources(Me.KeyTypeDataGridViewTextBoxColumn, "KeyTypeDataGridViewTextBoxColumn")
        Me.KeyTypeDataGridViewTextBoxColumn.Name = "KeyTypeDataGridViewTextBoxColumn"
        Me.KeyTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.KeyTypeDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'bsTables
        '
        Me.bsTables.DataSource = GetType(MLDB.clsTableListItem)
        '
        'lblTitle1
        '
        resources.ApplyResources(Me.lblTitle1, "lblTitle1")
        Me.lblTitle1.Name = "lblTitle1"
        '
        'btFinish
        '
        resources.ApplyResources(Me.btFinish, "btFinish")
        Me.btFinish.Name = "btFinish"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.btStart)
        Me.Panel3.Controls.Add(Me.lblCopy)
        Me.Panel3.Controls.Add(Me.pbCopying)
        Me.Panel3.Controls.Add(Me.lblTitle3)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btStart
        '
        resources.ApplyResources(Me.btStart, "btStart")
        Me.btStart.Name = "btStart"
        '
        'lblCopy
        '
        resources.ApplyResources(Me.lblCopy, "lblCopy")
        Me.lblCopy.Name = "lblCopy"
        '
        'pbCopying
        '
        resources.ApplyResources(Me.pbCopying, "pbCopying")
        Me.pbCopying.Name = "pbCopying"
        Me.pbCopying.Step = 1
        '
        'lblTitle3
        '
        resources.ApplyResources(Me.lblTitle3, "lblTitle3")
        Me.lblTitle3.Name = "lblTitle3"
        '
        'frmAddTable
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btNext)
        Me.Controls.Add(Me.btBack)
        Me.Controls.Add(Me.btHelp)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btFinish)
        Me.Controls.Add(Me.Panel2)
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.MaximizeBox = False
        Me.Name = "frmAddTable"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgTables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsTables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle2 As System.Windows.Forms.Label
    Friend WithEvents btNext As System.Windows.Forms.Button
    Friend WithEvents btBack As System.Windows.Forms.Button
    Friend WithEvents btHelp As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents btFinish As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btStart As System.Windows.Forms.Button
    Friend WithEvents lblCopy As System.Windows.Forms.Label
    Friend WithEvents pbCopying As System.Windows.Forms.ProgressBar
    Friend WithEvents lblTitle3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgTables As System.Windows.Forms.DataGridView
    Friend WithEvents bsTables As System.Windows.Forms.BindingSource
    Friend WithEvents TableNameAndStatusDataGridViewTextBoxColumn As MLDB.clsDvgBlackOrGrey_clsTableListItem_Column
    Friend WithEvents NumberOfColumnsAndStatusDataGridViewTextBoxColumn As MLDB.clsDvgBlackOrGrey_clsTableListItem_Column
    Friend WithEvents PrimaryKeyDataGridViewTextBoxColumn As MLDB.clsDvgBlackOrGrey_clsTableListItem_Column
    Friend WithEvents KeyTypeDataGridViewTextBoxColumn As MLDB.clsDvgBlackOrGrey_clsTableListItem_Column
    Friend WithEvents dgColumns As System.Windows.Forms.DataGridView
    Friend WithEvents bsColumns As System.Windows.Forms.BindingSource
    Friend WithEvents NameAndIsKeyDataGridViewTextBoxColumn As MLDB.clsDvgTextWithKeySymbolColumn
    Friend WithEvents DataType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
