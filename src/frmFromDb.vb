' A three-step wizard copies the existing texts of chosen table columns into the multi-language
' text store for one language. ShowFromDbDialog builds a column list from dsMldb.mldbColumns and a
' language list from dsMldb.mldbLanguages, binds them to the grids and shows the form modally on
' the first page. Next and Back move CurrentStep through GetNextStep or GetPrevStep into SetStep,
' which raises the matching panel and sets the buttons from OkToGotoNextStep. On the last page
' Start counts the rows of each checked table to size the progress bar, then reads key and text
' values over AdoNetConnection and passes each non-null text to dsMldb.SaveText.
Imports MlRuntime
Imports System.Data.OleDb

Friend Class frmFromDb
    ''' <summary>
    ''' The order of the values matters: SetStep compares CurrentStep with stepFirst (0) and
    ''' stepLast (2) to enable Back and to choose between Next and Finish, so a new page must keep
    ''' the members in display order.
    ''' </summary>
    Private Enum enumSteps
        stepFirst = stepTable
        stepTable = 0
        stepLanguage = 1
        stepCopy = 2
        stepLast = stepCopy
        stepCount = stepCopy + 1
    End Enum

    ''' <summary>
    ''' Holds 0 (stepTable) by default until ShowFromDbDialog calls SetStep.
    ''' </summary>
    Private CurrentStep As enumSteps
    ''' <summary>
    ''' Returned by ShowFromDbDialog; only the Finish button sets it to OK, so closing the window
    ''' any other way yields Cancel.
    ''' </summary>
    Private Response As DialogResult
    ''' <summary>
    ''' Stays -1 if the database has no OriginalLanguage attribute, in which case no language row is
    ''' flagged as original unless its id is -1.
    ''' </summary>
    Private mOriginalLcId As Integer = -1
    ' List of Tables and Column for Copying Texts
    Private ListOfTablesAndColumns As List(Of clsTableAndColumnListItem)
    ''' <summary>
    ''' Rebuilt by InitCopyStep only to fill the summary grid; the copy itself walks
    ''' ListOfTablesAndColumns and checks Enabled again.
    ''' </summary>
    Private ListOfSelectedTabsAndCols As List(Of clsTableAndColumnListItem)
    Private ListOfLanguages As List(Of clsBooleanAndLanguage)

    ' Constructor
    Public Sub New()
        InitializeComponent()
        AdjustFormSize()
        ' Help-Datei zuordnen
        HelpProvider1.HelpNamespace = HelpFile
        ' The event is reached through the type rather than an instance, so the handler is removed
        ' again in frmFromDb_Disposed; otherwise the event would keep calling into a disposed
        ' form.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    ' Adjust Form Size to Panel Size and position the Panels
    Private Sub AdjustFormSize()
        ' Position Panels und Buttons
        Dim left As Integer
        Dim top As Integer
        left = Panel1.Left
        ' The top margin reuses the left margin, so the panels sit at equal distance from both
        ' edges.
        top = left
        ' Panels 2 and 3 are laid exactly over Panel1, so only the one brought to front by SetStep
        ' is visible.
        Panel2.SetBounds(left, top, Panel1.Width, Panel1.Height)
        Panel3.SetBounds(left, top, Panel1.Width, Panel1.Height)
        ' The client area ends at the Finish button plus the same margin, which makes that button
        ' the bottom-right corner of the form.
        SetClientSizeCore(btFinish.Left + btFinish.Width + left, _
                                    btFinish.Top + btFinish.Height + top)

        ' With these anchors, resizing the form keeps the buttons on the bottom edge while the
        ' three panels stretch with it.
        btCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btHelp.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btBack.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btNext.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btFinish.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Panel1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or _
                        AnchorStyles.Right Or AnchorStyles.Top
        Panel2.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or _
                        AnchorStyles.Right Or AnchorStyles.Top
        Panel3.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or _
                        AnchorStyles.Right Or AnchorStyles.Top
    End Sub

    ''' <summary>
    ''' Each call rebuilds both lists, so ticks and selections from an earlier run of the dialog are
    ''' not kept.
    ''' </summary>
    Public Function ShowFromDbDialog() As DialogResult
        Response = DialogResult.Cancel
        ' initialize Tables and Column for Copy List
        ' read from mldbColumns table
        ListOfTablesAndColumns = _
            New List(Of clsTableAndColumnListItem)

        ' make a List of all Tables and Columns of the Database
        For Each ColRow As MldbDataSet.mldbColumnsRow In dsMldb.mldbColumns
            ' Every column starts unticked, so Next stays disabled until the user ticks at least
            ' one.
            ListOfTablesAndColumns.Add( _
                    New clsTableAndColumnListItem( _
                                       ColRow.TableName, _
                                       ColRow.TextColumn, _
                                       ColRow.KeyColumn, _
                                       ColRow.ColumnId, _
                                       False))
        Next
        ' this list can be copied by the user

        bsTableAndColumn.DataSource = Nothing
        ' The old list is detached first so that Clear works on the BindingSource's own list and
        ' does not empty the previous data list.
        bsTableAndColumn.Clear()
        bsTableAndColumn.DataSource = ListOfTablesAndColumns
        dgTables.Refresh()

        ' create a list of all languages in the database
        mOriginalLcId = dsMldb.GetIntegerAttribute("OriginalLanguage", -1)
        ListOfLanguages = _
            New List(Of clsBooleanAndLanguage)
        For Each langRow As MldbDataSet.mldbLanguagesRow In dsMldb.mldbLanguages
            ' The flag is True only for the language whose id equals the OriginalLanguage
            ' attribute; for example, with the attribute 1031 only the row with LanguageId 1031
            ' shows Column2's "Original Language" text.
            ListOfLanguages.Add( _
                New clsBooleanAndLanguage( _
                        (langRow.LanguageId = mOriginalLcId), _
                         langRow.LanguageName, langRow.LanguageId))
        Next
        bsLanguages.DataSource = Nothing
        bsLanguages.Clear()
        bsLanguages.DataSource = ListOfLanguages
        dgLanguages.Refresh()

        ' Setting the page before ShowDialog makes the panel and button states right when the form
        ' appears.
        SetStep(enumSteps.stepTable)

        ' Start Dialog
        ShowDialog()
        ' ShowDialog has returned by now, after Cancel, Finish or closing the window.
        Return Response
    End Function

    ' Event Handler for the Cancel Button
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Response = DialogResult.Cancel
        Close()
    End Sub

    ' Event Handler for the Finish Button
    Private Sub btFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFinish.Click
        Response = DialogResult.OK
        Close()
    End Sub

    ' Event Handler for the Next Button
    Private Sub btNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNext.Click
        ' Starts as OK so the table and copy steps always advance; only the language step can turn
        ' it into Cancel.
        Dim answer As DialogResult = DialogResult.OK
        Dim rows As DataGridViewSelectedRowCollection
        If OkToGotoNextStep() Then
            Select Case CurrentStep
                Case enumSteps.stepTable
                Case enumSteps.stepLanguage
                    ' Ask before copying into a language other than the original one
                    Dim NewLanguageID As Integer
                    rows = dgLanguages.SelectedRows
                    If rows.Count = 0 Then
                        answer = DialogResult.Cancel
                    Else
                        Dim DataBound As clsBooleanAndLanguage
                        DataBound = CType(rows(0).DataBoundItem, clsBooleanAndLanguage)
                        NewLanguageID = DataBound.LanguageID
                        ' A language other than the original needs confirmation; choosing Cancel
                        ' in the message box leaves the user on the language page.
                        If NewLanguageID <> mOriginalLcId Then
                            answer = MessageBox.Show( _
                               MLString.ml_string(165, "This is not the original language of the database.") + ControlChars.CrLf + _
                               MLString.ml_string(164, "Do you want to continue anyway?"), _
                               MLString.ml_string(5, "Multi-Language Database"), MessageBoxButtons.OKCancel)
                        End If
                    End If
                Case enumSteps.stepCopy
            End Select

            ' Advancing happens only when the step check passed and, on the language page, the
            ' user did not decline.
            If answer = DialogResult.OK Then
                ' Go to next step
                SetStep(GetNextStep())
            End If
        End If
    End Sub

    ' Event Handler for the Back Button
    Private Sub btBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBack.Click
        SetStep(GetPrevStep())
    End Sub

    ' returns the next step to display
    Private Function GetNextStep() As enumSteps
        ' The last page maps to itself and an unknown value falls back to the language page, so
        ' this never returns a value outside the enum.
        Select Case CurrentStep
            Case enumSteps.stepTable
                Return enumSteps.stepLanguage
            Case enumSteps.stepLanguage
                Return enumSteps.stepCopy
            Case enumSteps.stepCopy
                Return enumSteps.stepCopy
            Case Else
                Return enumSteps.stepLanguage
        End Select
    End Function

    ' returns the previous step to display
    Private Function GetPrevStep() As enumSteps
        ' The first page maps to itself, so Back on page one would not move.
        Select Case CurrentStep
            Case enumSteps.stepTable
                Return enumSteps.stepTable
            Case enumSteps.stepLanguage
                Return enumSteps.stepTable
            Case enumSteps.stepCopy
                Return enumSteps.stepLanguage
            Case Else
                Return enumSteps.stepTable
        End Select
    End Function

    ''' <summary>
    ''' determines if data entered can be accepted and we can go to the next step
    ''' </summary>
    Private Function OkToGotoNextStep() As Boolean
        ' The copy page always yields False, so SetStep disables Finish on arrival; btStart_Click
        ' enables it after copying.
        Dim answer As Boolean = False
        Select Case CurrentStep
            Case enumSteps.stepTable
                Return CheckForColumnSelected()
            Case enumSteps.stepLanguage
                ' A selected language row is enough; the original-language question comes later in
                ' btNext_Click.
                Return dgLanguages.SelectedRows.Count > 0
            Case enumSteps.stepCopy
                Return answer
            Case Else
                Return answer
        End Select
    End Function

    ' switches to a new step
    Private Sub SetStep(ByVal NewStep As enumSteps)
        ' display the selected step
        CurrentStep = NewStep

        Select Case CurrentStep
            Case enumSteps.stepTable
                Panel1.BringToFront()
            Case enumSteps.stepLanguage
                Panel2.BringToFront()
            Case enumSteps.stepCopy
                Panel3.BringToFront()
        End Select

        ' Back is disabled only on the first page.
        btBack.Enabled = CurrentStep > enumSteps.stepFirst

        Select Case CurrentStep
            Case enumSteps.stepTable
            Case enumSteps.stepLanguage
            Case enumSteps.stepCopy
                ' The summary is rebuilt on each arrival, so going back and changing ticks or the
                ' language shows up here.
                InitCopyStep()
        End Select

        ' show back and Next/Start Buttons as configured
        If CurrentStep < enumSteps.stepLast Then
            btNext.Enabled = OkToGotoNextStep()
            btFinish.Enabled = False
        Else
            btNext.Enabled = False
            btFinish.Enabled = OkToGotoNextStep()
        End If
    End Sub

    ' Check if there is at least one column selected in the ListOfTablesAndColumns
    Private Function CheckForColumnSelected() As Boolean
        Dim answer As Boolean
        answer = False
        ' Before ShowFromDbDialog has run the list is Nothing, and the result is False.
        If Not (ListOfTablesAndColumns Is Nothing) Then
            For Each ColumnItem As clsTableAndColumnListItem In ListOfTablesAndColumns
                If ColumnItem.Enabled Then
                    answer = True
                    Exit For
                End If
            Next
        End If
        Return answer
    End Function

    ' Initialize the Copy Texts Dialog Page
    Private Sub InitCopyStep()
        ' find all selected Tables/Columns from ListOfTablesAndColumns
        ListOfSelectedTabsAndCols = New List(Of clsTableAndColumnListItem)
        For Each Item As clsTableAndColumnListItem In ListOfTablesAndColumns
            If Item.Enabled Then
                ListOfSelectedTabsAndCols.Add(Item)
            End If
        Next
        ' set ListOfSelectedTabsAndCols as datasource
        bsSummaryList.DataSource = ListOfSelectedTabsAndCols
        dgSummary.Refresh()
        Dim rows As DataGridViewSelectedRowCollection
        rows = dgLanguages.SelectedRows
        ' Only the first selected language row is shown, the same one btStart_Click copies into.
        If rows.Count > 0 Then
            Dim DataBound As clsBooleanAndLanguage
            DataBound = CType(rows(0).DataBoundItem, clsBooleanAndLanguage)
            lblLanguageName.Text = DataBound.LanguageName
        End If
    End Sub

    ' Encloses a table or column name in brackets for use in SQL statements
    Private Shared Function QuoteName(ByVal name As String) As String
        ' Names already in brackets, empty strings and Nothing pass through unchanged.
        If String.IsNullOrEmpty(name) OrElse (name.StartsWith("[") AndAlso name.EndsWith("]")) Then
            Return name
        End If
        ' Closing brackets are removed so a name cannot end the bracket early: "Order Details"
        ' becomes "[Order Details]" and "a]b" becomes "[ab]".
        Return "[" & name.Replace("]", String.Empty) & "]"
    End Function

    Private Sub btStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStart.Click
        ' count number of texts
        Dim TextCount As Integer = 0
        Dim rows As DataGridViewSelectedRowCollection
        Dim LanguageID As Integer
        Dim columnRow As MldbDataSet.mldbColumnsRow
        Dim langRow As MldbDataSet.mldbLanguagesRow

        ' The first pass only counts rows, so the progress maximum equals the number of rows read
        ' in the second pass; a table with two ticked columns is counted twice because it is also
        ' read twice.
        For Each TabAndCol As clsTableAndColumnListItem In ListOfTablesAndColumns
            If TabAndCol.Enabled Then
                ' count number of records in Table
                Dim cmd As New OleDbCommand("SELECT Count(*) FROM " & QuoteName(TabAndCol.Table), AdoNetConnection)
                Dim Count As Integer = CInt(cmd.ExecuteScalar)
                TextCount = TextCount + Count
                cmd.Connection = Nothing
                cmd.Dispose()
            End If
        Next
        ' continue only with the first selected language
        rows = dgLanguages.SelectedRows
        ' With no selected row LanguageID keeps 0, and the lookup below is done with that value.
        If rows.Count > 0 Then
            Dim DataBound As clsBooleanAndLanguage
            DataBound = CType(rows(0).DataBoundItem, clsBooleanAndLanguage)
            LanguageID = DataBound.LanguageID
        End If
        ' FindByLanguageId is the typed dataset lookup by primary key and returns Nothing when no
        ' row has that id.
        langRow = dsMldb.mldbLanguages.FindByLanguageId(LanguageID)


        ' Set Progress Bar Max Value
        With spCopying
            .Minimum = 0
            .Maximum = TextCount
            .Value = 0
        End With

        ' now start copying by looping through the ListOfTablesAndColumns
        For Each TabAndCol As clsTableAndColumnListItem In ListOfTablesAndColumns
            If TabAndCol.Enabled Then
                Dim TableName As String, ColumnName As String, KeyColumnname As String
                Dim ColumnId As Integer, keyValue As Integer, Text As String
                TableName = TabAndCol.Table
                ColumnName = TabAndCol.Column
                KeyColumnname = TabAndCol.KeyColumn
                ColumnId = TabAndCol.ColumnId
                spCopying.Text = TableName
                columnRow = dsMldb.mldbColumns.FindByColumnId(ColumnId)

                Dim sql As String
                ' For key Id, column Name and table Products this gives " SELECT [Id], [Name] FROM
                ' [Products]".
                sql = String.Format(" SELECT {0}, {1} FROM {2}", QuoteName(KeyColumnname), QuoteName(ColumnName), QuoteName(TableName))
                Dim cmdToRead As New OleDbCommand(sql, AdoNetConnection)

                Dim recSelection As OleDbDataReader
                recSelection = cmdToRead.ExecuteReader
                ' The reader is closed also when a row fails, so the connection is free again.
                Try
                    While recSelection.Read
                        ' Null texts are not saved, but the row still advances the progress bar
                        ' below, keeping the count in step with the first pass.
                        If Not (IsDBNull(recSelection.Item(ColumnName))) Then
                            ' The key must convert to Integer; a non-numeric key makes CInt throw,
                            ' and the Finally block still closes the reader.
                            keyValue = CInt(recSelection.Item(KeyColumnname))
                            Text = CStr(recSelection.Item(ColumnName))
                            dsMldb.SaveText(langRow, columnRow, keyValue, Text)
                        End If
                        spCopying.Value = spCopying.Value + 1
                    End While
                Finally
                    recSelection.Close()
                    cmdToRead.Dispose()
                End Try
            End If
        Next TabAndCol
        spCopying.Text = MLString.ml_string(166, "Finished")
        ' Finish becomes usable only once every ticked column has been copied.
        btFinish.Enabled = True
    End Sub

    Private Sub btHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHelp.Click
        ' Show Help-File
        Help.ShowHelp(Me, HelpFile, HelpProvider1.GetHelpKeyword(Me))
    End Sub

    Private Sub dgTables_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTables.CellValueChanged
        ' Ticking or unticking a checkbox re-evaluates whether at least one column is still
        ' selected.
        btNext.Enabled = CheckForColumnSelected()
    End Sub

    ' Force the current cell to the first column (the checkbox)
    Private Sub dgTables_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgTables.KeyDown
        ' In every row the current cell moves to the checkbox column, so keys act on the checkbox.
        If Not dgTables.CurrentCell Is Nothing AndAlso dgTables.CurrentCell.ColumnIndex > 0 Then
            ' Column 0 holds the checkbox, so keys like Space toggle the tick no matter which cell
            ' was current.
            dgTables.CurrentCell = dgTables.CurrentRow.Cells.Item(0)
        End If
    End Sub
    ''' <summary>
    ''' Relabels every caption through ml_string(id, fallback text); it runs each time the runtime
    ''' raises LanguageChanged.
    ''' </summary>
    Protected Overridable Sub ml_UpdateControls()
        Me.Text = MLString.ml_string(52, "Multi-Language Database - Copy From Database")
        btBack.Text = MLString.ml_string(17, "<< Back")
        btCancel.Text = MLString.ml_string(18, "Cancel")
        btFinish.Text = MLString.ml_string(20, "Finish")
        btHelp.Text = MLString.ml_string(12, "Help")
        btNext.Text = MLString.ml_string(16, "Next >>")
        btStart.Text = MLString.ml_string(22, "Start")
        colTable.HeaderText = MLString.ml_string(85, "Table")
        Column2.TrueText = MLString.ml_string(32, "Original Language")
        Column.HeaderText = MLString.ml_string(86, "Column")
        ColumnDataGridViewTextBoxColumn.HeaderText = MLString.ml_string(86, "Column")
        DataGridViewTextBoxColumn1.HeaderText = MLString.ml_string(86, "Column")
        DataGridViewTextBoxColumn3.HeaderText = MLString.ml_string(86, "Column")
        LanguageNameDataGridViewTextBoxColumn.HeaderText = MLString.ml_string(87, "Language")
        lblCopy.Text = MLString.ml_string(56, "Copy texts from ...")
        lblStoreIn.Text = MLString.ml_string(55, "and store for ...")
        lblTitle1.Text = MLString.ml_string(53, "Select Tables/Columns")
        lblTitle2.Text = MLString.ml_string(54, "Select Language")
        lblTitle3.Text = MLString.ml_string(24, "Copy Texts")
        TableDataGridViewTextBoxColumn.HeaderText = MLString.ml_string(85, "Table")
    End Sub
    Private Sub frmFromDb_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Pairs with the AddHandler in the constructor, so the handler is removed when the form is
        ' disposed.
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub
End Class
