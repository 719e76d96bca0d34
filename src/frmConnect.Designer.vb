<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnect
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btFinish As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btConnect As System.Windows.Forms.Button
    Friend WithEvents txtConnectString As System.Windows.Forms.TextBox
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btHelp As System.Windows.Forms.Button
    Friend WithEvents btBack As System.Windows.Forms.Button
    Friend WithEvents btNext As System.Windows.Forms.Button
    Friend WithEvents lblConnectionStringTitle As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConnect))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btFinish = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitle1 = New System.Windows.Forms.Label()
        Me.lblConnectionStringTitle = New System.Windows.Forms.Label()
        Me.btConnect = New System.Windows.Forms.Button()
        Me.txtConnectString = New System.Windows.Forms.TextBox()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btHelp = New System.Windows.Forms.Button()
        Me.btBack = New System.Windows.Forms.Button()
        Me.btNext = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgTables = New System.Windows.Forms.DataGridView()
        Me.colTables = New MLDB.clsDvgTextAndImageColumn()
        Me.btCreateTables = New System.Windows.Forms.Button()
        Me.lblTitle2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LangList = New MLDB.ctlLanguageList2()
        Me.lblTitle3 = New System.Windows.Forms.Label()
        Me.SubTitle3 = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.clsDvgTextAndImageColumn1 = New MLDB.clsDvgTextAndImageColumn()
        Me.ilForStControls = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgTables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btFinish
        '
        resources.ApplyResources(Me.btFinish, "btFinish")
        Me.btFinish.Name = "btFinish"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.lblTitle1)
        Me.Panel1.Controls.Add(Me.lblConnectionStringTitle)
        Me.Panel1.Controls.Add(Me.btConnect)
        Me.Panel1.Controls.Add(Me.txtConnectString)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lblTitle1
        '
        resources.ApplyResources(Me.lblTitle1, "lblTitle1")
        Me.lblTitle1.Name = "lblTitle1"
        '
        'lblConnectionStringTitle
        '
        resources.ApplyResources(Me.lblConnectionStringTitle, "lblConnectionStringTitle")
        Me.lblConnectionStringTitle.Name = "lblConnectionStringTitle"
        '
        'btConnect
        '
        resources.ApplyResources(Me.btConnect, "btConnect")
        Me.btConnect.Name = "btConnect"
        '
        'txtConnectString
        '
        resources.ApplyResources(Me.txtConnectString, "txtConnectString")
        Me.txtConnectString.Name = "txtConnectString"
        '
        'btCancel
        '
        resources.ApplyResources(Me.btCancel, "btCancel")
        Me.btCancel.Name = "btCancel"
        '
        'btHelp
        '
        resources.ApplyResources(Me.btHelp, "btHelp")
        Me.btHelp.Name = "btHelp"
        '
        'btBack
        '
        resources.ApplyResources(Me.btBack, "btBack")
        Me.btBack.Name = "btBack"
        '
        'btNext
        '
        resources.ApplyResources(Me.btNext, "btNext")
        Me.btNext.Name = "btNext"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgTables)
        Me.Panel2.Controls.Add(Me.btCreateTables)
        Me.Panel2.Controls.Add(Me.lblTitle2)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgTables
        '
        Me.dgTables.AllowUserToAddRows = False
        Me.dgTables.AllowUserToDeleteRows = False
        Me.dgTables.AllowUserToResizeRows = False
        Me.dgTables.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgTables.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgTables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTables.ColumnHeadersVisible = False
        Me.dgTables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTables})
        resources.ApplyResources(Me.dgTables, "dgTables")
        Me.dgTables.Name = "dgTables"
        Me.dgTables.ReadOnly = True
        Me.dgTables.RowHeadersVisible = False
        '
        'colTables
        '
        Me.colTables.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.WindowText
        Me.colTables.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.colTables, "colTables")
        Me.colTables.Image = Nothing
        Me.colTables.Name = "colTables"
        Me.colTables.ReadOnly = True
        Me.colTables.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btCreateTables
        '
        resources.ApplyResources(Me.btCreateTables, "btCreateTables")
        Me.btCreateTables.Name = "btCreateTables"
        '
        'lblTitle2
        '
        resources.ApplyResources(Me.lblTitle2, "lblTitle2")
        Me.lblTitle2.Name = "lblTitle2"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LangList)
        Me.Panel3.Controls.Add(Me.lblTitle3)
        Me.Panel3.Controls.Add(Me.SubTitle3)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'LangList
        '
        resources.ApplyResources(Me.LangList, "LangList")
        Me.LangList.Name = "LangList"
        Me.LangList.SelectedLcId = 0
        '
        'lblTitle3
        '
        resources.ApplyResources(Me.lblTitle3, "lblTitle3")
        Me.lblTitle3.Name = "lblTitle3"
        '
        'SubTitle3
        '
        resources.ApplyResources(Me.SubTitle3, "SubTitle3")
        Me.SubTitle3.Name = "SubTitle3"
        '
        'HelpProvider1
        '
        resources.ApplyResources(Me.HelpProvider1, "HelpProvider1")
        '
        'clsDvgTextAndImageColumn1
        '
        Me.clsDvgTextAndImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.clsDvgTextAndImageColumn1, "clsDvgTextAndImageColumn1")
        Me.clsDvgTextAndImageColumn1.Image = Nothing
        Me.clsDvgTextAndImageColumn1.Name = "clsDvgTextAndImageColumn1"
        '
        'ilForStControls
        '
        Me.ilForStControls.ImageStream = CType(resources.GetObject("ilForStControls.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilForStControls.TransparentColor = System.Drawing.Color.Silver
        Me.ilForStControls.Images.SetKeyName(0, "CheckMarkSmall.ico")
        Me.ilForStControls.Images.SetKeyName(1, "Cancel.ico")
        '
        'frmConnect
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btNext)
        Me.Controls.Add(Me.btBack)
        Me.Controls.Add(Me.btHelp)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btFinish)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.MaximizeBox = False
        Me.Name = "frmConnect"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgTables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents lblTitle2 As System.Windows.Forms.Label
    Friend WithEvents btCreateTables As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle3 As System.Windows.Forms.Label
    Friend WithEvents SubTitle3 As System.Windows.Forms.Label
    Friend WithEvents LangList As MLDB.ctlLanguageList2
    Friend WithEvents dgTables As System.Windows.Forms.DataGridView
    Friend WithEvents clsDvgTextAndImageColumn1 As MLDB.clsDvgTextAndImageColumn
    Friend WithEvents colTables As MLDB.clsDvgTextAndImageColumn
    Friend WithEvents ilForStControls As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
