Option Strict On
Option Explicit On

Partial Class frmMain
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
		Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
		Me.mnuFile = New System.Windows.Forms.MenuItem
		Me.mnuFileConnect = New System.Windows.Forms.MenuItem
		Me.mnuFileBeforeMruList = New System.Windows.Forms.MenuItem
		Me.mnuFileExit = New System.Windows.Forms.MenuItem
		Me.mnuAdd = New System.Windows.Forms.MenuItem
		Me.mnuAddLanguage = New System.Windows.Forms.MenuItem
		Me.mnuAddTable = New System.Windows.Forms.MenuItem
		Me.mnuCopy = New System.Windows.Forms.MenuItem
		Me.mnuFromDb = New System.Windows.Forms.MenuItem
		Me.mnuToDb = New System.Windows.Forms.MenuItem
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.MenuItem3 = New System.Windows.Forms.MenuItem
		Me.mnuChangeLanguage = New System.Windows.Forms.MenuItem
		Me.MenuItem2 = New System.Windows.Forms.MenuItem
		Me.mnuHelp = New System.Windows.Forms.MenuItem
		Me.mnuAbout = New System.Windows.Forms.MenuItem
		Me.mnuHelpHelp = New System.Windows.Forms.MenuItem
		Me.ToolBar1 = New System.Windows.Forms.ToolBar
		Me.tbConnect = New System.Windows.Forms.ToolBarButton
		Me.tbAddLanguage = New System.Windows.Forms.ToolBarButton
		Me.tbAddTable = New System.Windows.Forms.ToolBarButton
		Me.tbFromDb = New System.Windows.Forms.ToolBarButton
		Me.tbToDb = New System.Windows.Forms.ToolBarButton
		Me.tbExcel = New System.Windows.Forms.ToolBarButton
		Me.ImageList16 = New System.Windows.Forms.ImageList(Me.components)
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
		Me.Tabber = New System.Windows.Forms.TabControl
		Me.dgvTexts = New System.Windows.Forms.DataGridView
		Me.bsTexts = New System.Windows.Forms.BindingSource(Me.components)
		CType(Me.dgvTexts, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.bsTexts, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuAdd, Me.mnuCopy, Me.MenuItem1, Me.mnuHelp})
		'
		'mnuFile
		'
		Me.mnuFile.Index = 0
		Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileConnect, Me.mnuFileBeforeMruList, Me.mnuFileExit})
		resources.ApplyResources(Me.mnuFile, "mnuFile")
		'
		'mnuFileConnect
		'
		Me.mnuFileConnect.Index = 0
		resources.ApplyResources(Me.mnuFileConnect, "mnuFileConnect")
		'
		'mnuFileBeforeMruList
		'
		Me.mnuFileBeforeMruList.Index = 1
		resources.ApplyResources(Me.mnuFileBeforeMruList, "mnuFileBeforeMruList")
		'
		'mnuFileExit
		'
		Me.mnuFileExit.Index = 2
		resources.ApplyResources(Me.mnuFileExit, "mnuFileExit")
		'
		'mnuAdd
		'
		Me.mnuAdd.Index = 1
		Me.mnuAdd.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddLanguage, Me.mnuAddTable})
		resources.ApplyResources(Me.mnuAdd, "mnuAdd")
		'
		'mnuAddLanguage
		'
		Me.mnuAddLanguage.Index = 0
		resources.ApplyResources(Me.mnuAddLanguage, "mnuAddLanguage")
		'
		'mnuAddTable
		'
		Me.mnuAddTable.Index = 1
		resources.ApplyResources(Me.mnuAddTable, "mnuAddTable")
		'
		'mnuCopy
		'
		Me.mnuCopy.Index = 2
		Me.mnuCopy.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFromDb, Me.mnuToDb})
		resources.ApplyResources(Me.mnuCopy, "mnuCopy")
		'
		'mnuFromDb
		'
		Me.mnuFromDb.Index = 0
		resources.ApplyResources(Me.mnuFromDb, "mnuFromDb")
		'
		'mnuToDb
		'
		Me.mnuToDb.Index = 1
		resources.ApplyResources(Me.mnuToDb, "mnuToDb")
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 3
		Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.mnuChangeLanguage, Me.MenuItem2})
		resources.ApplyResources(Me.MenuItem1, "MenuItem1")
		'
		'MenuItem3
		'
		Me.MenuItem3.Index = 0
		resources.ApplyResources(Me.MenuItem3, "MenuItem3")
		'
		'mnuChangeLanguage
		'
		Me.mnuChangeLanguage.Index = 1
		resources.ApplyResources(Me.mnuChangeLanguage, "mnuChangeLanguage")
		'
		'MenuItem2
		'
		Me.MenuItem2.Index = 2
		resources.ApplyResources(Me.MenuItem2, "MenuItem2")
		'
		'mnuHelp
		'
		Me.mnuHelp.Index = 4
		Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAbout, Me.mnuHelpHelp})
		resources.ApplyResources(Me.mnuHelp, "mnuHelp")
		'
		'mnuAbout
		'
		Me.mnuAbout.Index = 0
		resources.ApplyResources(Me.mnuAbout, "mnuAbout")
		'
		'mnuHelpHelp
		'
		Me.mnuHelpHelp.Index = 1
		resources.ApplyResources(Me.mnuHelpHelp, "mnuHelpHelp")
		'
		'ToolBar1
		'
		Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbConnect, Me.tbAddLanguage, Me.tbAddTable, Me.tbFromDb, Me.tbToDb, Me.tbExcel})
		resources.ApplyResources(Me.ToolBar1, "ToolBar1")
		Me.ToolBar1.ImageList = Me.ImageList16
		Me.ToolBar1.Name = "ToolBar1"
		'
		'tbConnect
		'
		resources.ApplyResources(Me.tbConnect, "tbConnect")
		Me.tbConnect.Name = "tbConnect"
		'
		'tbAddLanguage
		'
		resources.ApplyResources(Me.tbAddLanguage, "tbAddLanguage")
		Me.tbAddLanguage.Name = "tbAddLanguage"
		Me.tbAddLanguage.Tag = "language"
		'
		'tbAddTable
		'
		resources.ApplyResources(Me.tbAddTable, "tbAddTable")
		Me.tbAddTable.Name = "tbAddTable"
		'
		'tbFromDb
		'
		resources.ApplyResources(Me.tbFromDb, "tbFromDb")
		Me.tbFromDb.Name = "tbFromDb"
		'
		'tbToDb
		'
		resources.ApplyResources(Me.tbToDb, "tbToDb")
		Me.tbToDb.Name = "tbToDb"
		'
		'tbExcel
		'
		resources.ApplyResources(Me.tbExcel, "tbExcel")
		Me.tbExcel.Name = "tbExcel"
		'
		'ImageList16
		'
		Me.ImageList16.ImageStream = CType(resources.GetObject("ImageList16.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList16.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList16.Images.SetKeyName(0, "")
		Me.ImageList16.Images.SetKeyName(1, "")
		Me.ImageList16.Images.SetKeyName(2, "")
		Me.ImageList16.Images.SetKeyName(3, "")
		Me.ImageList16.Images.SetKeyName(4, "")
		Me.ImageList16.Images.SetKeyName(5, "")
		'
		'Tabber
		'
		resources.ApplyResources(Me.Tabber, "Tabber")
		Me.Tabber.Name = "Tabber"
		Me.Tabber.SelectedIndex = 0
		'
		'dgvTexts
		'
		Me.dgvTexts.AllowUserToAddRows = False
		Me.dgvTexts.AllowUserToDeleteRows = False
		Me.dgvTexts.BackgroundColor = System.Drawing.SystemColors.Window
		Me.dgvTexts.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.dgvTexts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvTexts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
		resources.ApplyResources(Me.dgvTexts, "dgvTexts")
		Me.dgvTexts.Name = "dgvTexts"
		Me.dgvTexts.RowHeadersVisible = False
		'
		'frmMain
		'
		resources.ApplyResources(Me, "$this")
		Me.Controls.Add(Me.dgvTexts)
		Me.Controls.Add(Me.Tabber)
		Me.Controls.Add(Me.ToolBar1)
		Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
		Me.HelpProvider1.SetHelpString(Me, resources.GetString("$this.HelpString"))
		Me.Menu = Me.MainMenu1
		Me.Name = "frmMain"
		Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
		CType(Me.dgvTexts, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.bsTexts, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	' NOTE: The following procedure is required by the Windows Form Designer
	' It can be modified using the Windows Form Designer.  
	' Do not modify it using the code editor.
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFileConnect As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFileBeforeMruList As System.Windows.Forms.MenuItem
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents tbAddLanguage As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbAddTable As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbFromDb As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbToDb As System.Windows.Forms.ToolBarButton
	Friend WithEvents mnuAdd As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAddLanguage As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAddTable As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFromDb As System.Windows.Forms.MenuItem
	Friend WithEvents mnuToDb As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
	Friend WithEvents tbConnect As System.Windows.Forms.ToolBarButton
	Friend WithEvents ImageList16 As System.Windows.Forms.ImageList
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
	Friend WithEvents mnuHelpHelp As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
	Friend WithEvents Tabber As System.Windows.Forms.TabControl
	Friend WithEvents dgvTexts As System.Windows.Forms.DataGridView
	Friend WithEvents bsTexts As System.Windows.Forms.BindingSource
	Friend WithEvents mnuChangeLanguage As System.Windows.Forms.MenuItem
	Friend WithEvents tbExcel As System.Windows.Forms.ToolBarButton
#End Region
End Class
