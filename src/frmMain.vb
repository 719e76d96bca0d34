Option Strict On
Option Explicit On

Imports Microsoft.Win32

Friend Class frmMain
    Inherits Form

    Dim OrigLang As Integer

    Dim dtTexts As DataTable
    Dim daTexts As System.Data.OleDb.OleDbDataAdapter

    Dim mnuFileAfterMruList As MenuItem = Nothing

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        OrigLang = 0
        HelpProvider1.HelpNamespace = HelpFile

        ' Update UI when language is changed
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    ''' <summary>
    ''' The values are used as toolbar button indexes. They must follow the AddRange order in
    ''' InitializeComponent, or clicks and enabling go to the wrong button.
    ''' </summary>
    Private Enum enumToolbarButtons
        tbConnect
        tbAddLanguage
        tbAddTable
        tbFromDb
        tbToDb
        tbExcel
    End Enum

#Region "columns in result data set"
    ' NOTE: the order here is important!! 
    Private Enum enumColumns
        ''' <summary>
        ''' colTable and colText are both 0, so colKey evaluates to 1 and colFirstLanguage to 2.
        ''' These match the query's column order: text at 0, key at 1, languages from 2.
        ''' </summary>
        colTable = 0
        colText = 0
        colKey
        colFirstLanguage
    End Enum
#End Region

#Region "Main window things: menu items, switching tabs"
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Application.Exit()
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReloadRecentItemsInMenu()
        EnableDisableButtons()
    End Sub

    Private Sub mnuFileConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileConnect.Click
        ConnectToDb()
    End Sub

    Protected Sub menuItemMru_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim mi As MenuItem = CType(sender, MenuItem)
        ' The tag holds the connection string set in ReloadRecentItemsInMenu.
        Dim connString As String = CStr(mi.Tag)

        Dim frm As New frmConnect
        frm.ShowConnectDialog(modGlobal.AdoNetConnection, modGlobal.dsMldb, modGlobal.AdoConnection, connString)

        ' The menu, buttons and tabs are rebuilt whatever the dialog returned.
        ReloadRecentItemsInMenu()
        EnableDisableButtons()
        InitMainTable()
    End Sub

    Private Sub AddLanguage()
        Dim frm As New frmAddLanguage
        Dim result As Windows.Forms.DialogResult
        result = frm.ShowAddDialog()
        If result = Windows.Forms.DialogResult.OK Then
            InitMainTable()
        End If
    End Sub

    Private Sub AddTable()
        Dim frm As New frmAddTable
        Dim result As Windows.Forms.DialogResult
        result = frm.ShowAddTableDialog()
        If result = Windows.Forms.DialogResult.OK Then
            InitMainTable()
        End If
    End Sub

    Private Sub CopyFromDb()
        Dim frm As New frmFromDb
        Dim result As Windows.Forms.DialogResult
        result = frm.ShowFromDbDialog()
        If result = Windows.Forms.DialogResult.OK Then
            ' Only the current tab is reloaded. The table and language lists are unchanged by this
            ' copy.
            InitTableForCurrentTab()
        End If
    End Sub

    Private Sub CopyToDb()
        Dim frm As New frmToDb
        frm.ShowToDbDialog()
    End Sub

    Private Sub ExcelImportExport()
        Dim frm As New frmExcel
        Dim result As Windows.Forms.DialogResult
        result = frm.ShowExcelDialog()
        If result = Windows.Forms.DialogResult.OK Then
            InitMainTable()
        End If
    End Sub

    Private Sub ConnectToDb()
        Dim frm As New frmConnect
        Dim result As Windows.Forms.DialogResult
        result = frm.ShowConnectDialog(modGlobal.AdoNetConnection, modGlobal.dsMldb, modGlobal.AdoConnection, "")

        If result = Windows.Forms.DialogResult.OK Then
            ReloadRecentItemsInMenu()
            EnableDisableButtons()
            InitMainTable()
        End If
    End Sub


    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case enumToolbarButtons.tbConnect
                ConnectToDb()
            Case enumToolbarButtons.tbAddLanguage
                AddLanguage()
            Case enumToolbarButtons.tbAddTable
                AddTable()
            Case enumToolbarButtons.tbFromDb
                CopyFromDb()
            Case enumToolbarButtons.tbToDb
                CopyToDb()
            Case enumToolbarButtons.tbExcel
                ExcelImportExport()
        End Select
    End Sub

    Private Sub EnableDisableButtons()
        Dim blnEnable As Boolean
        ' Every command except Connect needs an open ADO.NET connection.
        If AdoNetConnection Is Nothing OrElse AdoNetConnection.State <> ConnectionState.Open Then
            blnEnable = False
        Else
            blnEnable = True
        End If
        ' First button is always enabled (the connect button)
        ToolBar1.Buttons(enumToolbarButtons.tbConnect).Enabled = True
        ToolBar1.Buttons(enumToolbarButtons.tbAddLanguage).Enabled = blnEnable
        ToolBar1.Buttons(enumToolbarButtons.tbAddTable).Enabled = blnEnable
        ToolBar1.Buttons(enumToolbarButtons.tbFromDb).Enabled = blnEnable
        ToolBar1.Buttons(enumToolbarButtons.tbToDb).Enabled = blnEnable
        ToolBar1.Buttons(enumToolbarButtons.tbExcel).Enabled = blnEnable
        mnuAddLanguage.Enabled = blnEnable
        mnuAddTable.Enabled = blnEnable
        mnuFromDb.Enabled = blnEnable
        mnuToDb.Enabled = blnEnable
        MenuItem3.Enabled = blnEnable
    End Sub

    Private Sub InitMainTable()
        If Not AdoNetConnection Is Nothing Then
            Me.Cursor = Cursors.WaitCursor
            ' No page is loaded while the pages are rebuilt: removing the selected page selects an
            ' old one, whose ColumnId the new database may not hold, and the first new page is not
            ' yet laid out, so the grid would scroll to the old current row.
            RemoveHandler Tabber.SelectedIndexChanged, AddressOf Tabber_SelectedIndexChanged
            Tabber.TabPages.Clear()
            ' The grid stays hidden when there are no tabs, since only InitTableForCurrentTab
            ' shows it again.
            dgvTexts.Visible = False
            Dim Column As MldbDataSet.mldbColumnsRow
            For Each Column In modGlobal.dsMldb.mldbColumns
                Dim Page As New TabPage(Column.TableName & " / " & Column.TextColumn)
                ' The tag holds the ColumnId that InitTableForCurrentTab reads back to build the
                ' query.
                Page.Tag = Column.ColumnId
                Tabber.TabPages.Add(Page)
            Next
            AddHandler Tabber.SelectedIndexChanged, AddressOf Tabber_SelectedIndexChanged

            If Tabber.TabCount > 0 Then
                Tabber.SelectedIndex = 0
                ' Called directly because setting SelectedIndex to a value it already holds raises
                ' no SelectedIndexChanged.
                InitTableForCurrentTab()
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub ShowAboutDialog()
        Dim objAbout As New frmAbout
        objAbout.ShowAboutBox()
    End Sub
#End Region


#Region "Menu items"

    Private Sub mnuAddTable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddTable.Click
        AddTable()
    End Sub

    Private Sub mnuAddLanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddLanguage.Click
        AddLanguage()
    End Sub

    Private Sub mnuFromDb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFromDb.Click
        CopyFromDb()
    End Sub

    Private Sub mnuToDb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToDb.Click
        CopyToDb()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        ShowAboutDialog()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Throw New Exception("Test exception")
    End Sub

    Private Sub mnuHelpHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpHelp.Click
        Help.ShowHelp(Me, HelpFile, "The_Main_Window.htm")
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ExcelImportExport()
    End Sub

#End Region


#Region "Tabber: which text to display"

    Private mColumnRow As MldbDataSet.mldbColumnsRow


    Private Sub Tabber_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tabber.SelectedIndexChanged
        InitTableForCurrentTab()
    End Sub

    Private Sub InitTableForCurrentTab()
        Dim strSelect, strFrom, strFullQ As String
        Dim intC As Integer
        Dim intColumnID As Integer
        Dim Lang As MldbDataSet.mldbLanguagesRow

        strFrom = ""
        intC = enumColumns.colFirstLanguage

        If Not Tabber.SelectedTab Is Nothing Then
            ' 0. load initial hidden columns
            intColumnID = CInt(Tabber.SelectedTab.Tag)
            mColumnRow = modGlobal.dsMldb.mldbColumns.FindByColumnId(intColumnID)

            '      1. for the text column
            strSelect = String.Format("SELECT T.{0} AS OriginalText, T.{1} as KeyValue", _
                                      mColumnRow.TextColumn, mColumnRow.KeyColumn)
            ' The text table gets alias T, which the select list and every join condition refer
            ' to.
            strFrom = String.Format("{0} T", mColumnRow.TableName)

            '      2. For each language: 
            '         read the text, assign a unique ID for the column, and note down
            '         that ID in the datatable
            For Each Lang In modGlobal.dsMldb.mldbLanguages
                ' The language name is bracketed so names with spaces still form a valid column
                ' alias.
                strSelect &= String.Format(", L{0}.LanguageText as [{1}]", Lang.LanguageId, Lang.LanguageName)
                ' Each language wraps the FROM clause built so far in parentheses, so the joins
                ' nest. With languages 1 and 3 on table Tbl the result is "((Tbl T LEFT OUTER JOIN
                ' mldbTexts L1 ON (...)) LEFT OUTER JOIN mldbTexts L3 ON (...))". The outer join
                ' keeps rows that have no translation yet; their cells come back as null.
                strFrom = String.Format("({3} LEFT OUTER JOIN mldbTexts L{0} ON " & _
                    "(L{0}.KeyID = T.{2} AND L{0}.ColumnID = {1} AND L{0}.LanguageID = {0}))", _
                    Lang.LanguageId, intColumnID, mColumnRow.KeyColumn, strFrom)

                ' Language columns start at grid column 2, after OriginalText and KeyValue.
                ' CellValidating uses this stored index to map an edited column back to its
                ' language, so it has to follow the SELECT order exactly.
                Lang.ColumnInGrid = intC
                intC += 1
            Next

            strFullQ = strSelect & " FROM " & strFrom

            ' Load the dataset
            dtTexts = New DataTable()
            ' A fresh table for every tab switch, because the column set changes with the selected
            ' text column. It is filled before it is bound, and the grid is unbound first, so the
            ' grid makes its columns anew from it.
            daTexts = New System.Data.OleDb.OleDbDataAdapter(strFullQ, modGlobal.AdoNetConnection)
            daTexts.Fill(dtTexts)

            dgvTexts.DataSource = Nothing
            bsTexts.DataSource = dtTexts
            dgvTexts.DataSource = bsTexts
            ' Shown before its language columns are set to fill it; Mono's grid sizes them only
            ' when it is visible.
            dgvTexts.Visible = True

            With dgvTexts
                ' Write-protect columns
                .Columns(enumColumns.colText).ReadOnly = True
                .Columns(enumColumns.colKey).ReadOnly = True
                ' Everything after the key column is a language column and stays editable.
                For intC = enumColumns.colFirstLanguage To .Columns.Count - 1
                    .Columns(intC).ReadOnly = False
                    .Columns(intC).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                Next
            End With

            ' Move/size the datagrid
            dgvTexts.Location = Tabber.Location + CType(Tabber.SelectedTab.Bounds.Location(), Size)
            dgvTexts.Size = Tabber.SelectedTab.Size
            dgvTexts.Dock = DockStyle.None
            dgvTexts.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
            dgvTexts.BringToFront()
        End If

    End Sub


#End Region

    Private Sub dgvTexts_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTexts.CellValidating
        ' save changes

        ' Only handle this if the cell is currently being edited. (We get the event each time the text box
        ' gets focus...) The dirty flag is not asked: Mono's grid never sets it; an unchanged value is caught below.
        If dgvTexts.IsCurrentCellInEditMode Then
                Dim NewValue As String

                NewValue = e.FormattedValue.ToString

                ' An unchanged value is not saved. The event also fires when the cell only regains
                ' focus.
                If NewValue = dgvTexts(e.ColumnIndex, e.RowIndex).Value.ToString Then
                    ' Make sure this is not triggered by the cell getting focus again (and actually accepting the text as
                    ' the new value at that point!
                Else
                    Dim LanguageRow As MldbDataSet.mldbLanguagesRow = modGlobal.dsMldb.LanguagesRowForColumnInGrid(e.ColumnIndex)
                    If LanguageRow Is Nothing Then
                        MessageBox.Show("Internal error: Could not determine the language for the column", _
                                        ml_string(5, "Multi-Language Database"))
                    Else
                        Dim dvrCurrent As DataRowView
                        Dim drCurrent As DataRow
                        Dim intKeyID As Integer

                        dvrCurrent = TryCast(dgvTexts.Rows(e.RowIndex).DataBoundItem, DataRowView)

                        drCurrent = dvrCurrent.Row
                        ' Column 1 is KeyValue from the query. The key column must convert to
                        ' Integer, or CInt throws here.
                        intKeyID = CInt(drCurrent(enumColumns.colKey))

                        ' Each edit is written straight away through SaveText. daTexts is only
                        ' used to fill the table, never to update it.
                        modGlobal.dsMldb.SaveText(LanguageRow, mColumnRow, intKeyID, NewValue)

                    End If


                End If
        End If

    End Sub


    Private Sub ReloadRecentItemsInMenu()
        Dim SettingsKey As RegistryKey
        ' This key should already exist (created by the connection dialog)
        SettingsKey = Registry.CurrentUser.CreateSubKey("Software\Solritec\MLDB\Recent")

        ' With no stored entries the menu is left as it is, including any entries already shown.
        If SettingsKey.SubKeyCount > 0 Then
            Dim strName, strConnString As String
            Dim i As Integer
            Dim intFirstMruItem As Integer
            Dim MenuItem As MenuItem
            Dim mruKey As RegistryKey
            ' == === === == MRU items == === === ==

            ' 1. Obtain a reference to the menu item after which we need to put the recent-file list
            intFirstMruItem = mnuFile.MenuItems.IndexOf(mnuFileBeforeMruList) + 1

            ' 2. Get a reference to the last item in the file menu, if it exists
            If mnuFileAfterMruList Is Nothing Then
                ' need to create
                mnuFileAfterMruList = New MenuItem("-")
                ' The separator goes in first. Each entry is then inserted at intFirstMruItem +
                ' intCount, ahead of it, so the separator ends up below the list.
                mnuFile.MenuItems.Add(intFirstMruItem, mnuFileAfterMruList)
            Else
                ' reuse the existing one, but first: remove all items between the "BeforeMruList" 
                ' and the (existing) "AfterMruList"
                Dim intLastIndex As Integer
                intLastIndex = mnuFile.MenuItems.IndexOf(mnuFileAfterMruList)
                ' This removes intLastIndex - intFirstMruItem items, always at the same index, and
                ' leaves the separator in place. With the marker at 1, the list starts at 2; a
                ' separator at 5 means three old entries are removed.
                For i = intLastIndex To intFirstMruItem + 1 Step -1
                    mnuFile.MenuItems.RemoveAt(intFirstMruItem)
                Next i
            End If

            ' 3a. Sort the subkeys in the list
            Dim SubKeyNames() As String
            SubKeyNames = SettingsKey.GetSubKeyNames

            System.Array.Sort(SubKeyNames)

            ' 3b. And add them in descending order
            Dim intCount As Integer = 0
            ' Names are sorted ascending and read from the end, so the list shows them in
            ' descending name order.
            For i = UBound(SubKeyNames) To LBound(SubKeyNames) Step -1
                mruKey = SettingsKey.OpenSubKey(SubKeyNames(i))

                strName = CStr(mruKey.GetValue("Name"))
                strConnString = CStr(mruKey.GetValue("ConnectString"))
                mruKey.Close()

                ' Entries with an empty name or connection string are skipped and don't count
                ' toward the limit of ten.
                If strName.Length > 0 AndAlso strConnString.Length > 0 Then
                    MenuItem = New MenuItem( _
                        "&" & CStr(intCount + 1) & " " & strName, _
                        New System.EventHandler(AddressOf menuItemMru_Click))
                    MenuItem.Tag = strConnString
                    mnuFile.MenuItems.Add(intFirstMruItem + intCount, MenuItem)

                    intCount += 1
                    ' At most ten entries, numbered &1 to &10.
                    If intCount >= 10 Then
                        Exit For
                    End If
                End If
            Next i

        End If
        SettingsKey.Close()
    End Sub

    Private Sub mnuChangeLanguage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuChangeLanguage.Click
        Using frm As New SelectLanguage
            frm.LoadSettingsAndShow(True)
        End Using
    End Sub


    Protected Overridable Sub ml_UpdateControls()
        Me.Text = ml_string(5, "Multi-Language Database")
        Me.MenuItem1.Text = ml_string(69, "&Extras")
        Me.MenuItem2.Text = ml_string(70, "Test &Error Dialog")
        Me.MenuItem3.Text = ml_string(44, "Excel Import/Export")
        Me.mnuAbout.Text = ml_string(72, "&About")
        Me.mnuAdd.Text = ml_string(63, "&Add")
        Me.mnuAddLanguage.Text = ml_string(64, "Add &Language")
        Me.mnuAddTable.Text = ml_string(65, "Add Database &Table")
        Me.mnuCopy.Text = ml_string(66, "&Copy")
        Me.mnuFile.Text = ml_string(59, "&File")
        Me.mnuFileConnect.Text = ml_string(60, "&Connect")
        Me.mnuFileExit.Text = ml_string(62, "E&xit")
        Me.mnuFromDb.Text = ml_string(67, "Copy &from Target Database")
        Me.mnuHelp.Text = ml_string(71, "&Help")
        Me.mnuHelpHelp.Text = ml_string(71, "&Help")
        Me.mnuToDb.Text = ml_string(68, "Copy &to target database")

        Me.tbAddLanguage.ToolTipText = ml_string(74, "Add a new language")
        Me.tbAddTable.ToolTipText = ml_string(75, "Add support for a database table")
        Me.tbConnect.ToolTipText = ml_string(73, "Connect to a database")
        Me.tbFromDb.ToolTipText = ml_string(76, "Copy strings from the target database")
        Me.tbToDb.ToolTipText = ml_string(77, "Update strings in the target database")
    End Sub

    Private Sub frmMain_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Disposed
        ' Remove event handler
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

End Class
