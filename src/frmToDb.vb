' Runs a three-step wizard that writes translated texts from the dsMldb text table back into
' database columns. ShowToDbDialog fills two bound lists (table/column pairs and languages), shows
' the first panel and blocks until the form closes, then returns the Response that the Cancel or
' Finish button stored. The Next and Back buttons move CurrentStep through SetStep, which picks
' the visible panel and enables the buttons. On the last panel, Start copies the texts for the
' chosen language into every ticked column, one OleDb adapter per column. The constructor
' subscribes to the runtime's language-change event and frmToDb_Disposed removes that handler
' again.
Imports MlRuntime.MLString


Friend Class frmToDb

#Region " Windows Form Designer generated code "


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        AdjustFormSize()
        ' The help file is set once here, and btHelp_Click later opens it with the form's own
        ' keyword.
        Me.HelpProvider1.HelpNamespace = HelpFile

        ' This handler on a shared event is removed in frmToDb_Disposed; without that, the event
        ' would keep referencing a disposed form.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    ''' <summary>
    ''' Stacks Panel2 and Panel3 exactly on Panel1's bounds, so only one step panel shows at a time
    ''' after BringToFront. Panel1.Left serves as both the top and left margin. With Panel1.Left = 8
    ''' and btFinish at left 400, width 75, top 300, height 23, the client area becomes 483 by 331.
    ''' </summary>
    Private Sub AdjustFormSize()
        Dim PanelLeft As Integer = Panel1.Left
        Panel2.SetBounds(PanelLeft, PanelLeft, Panel1.Width, Panel1.Height)
        Panel3.SetBounds(PanelLeft, PanelLeft, Panel1.Width, Panel1.Height)
        Me.SetClientSizeCore(btFinish.Left + btFinish.Width + PanelLeft, btFinish.Top + btFinish.Height + PanelLeft)

        ' Anchors are set only after the client size is fixed, so that resize does not shift the
        ' buttons it was measured from. Afterwards, resizing keeps Cancel and Help at bottom-left,
        ' the navigation buttons at bottom-right, and lets the panels stretch.
        btCancel.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
        btHelp.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
        btBack.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
        btNext.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
        btFinish.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
        Me.Panel1.Anchor = AnchorStyles.Right Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom
        Me.Panel2.Anchor = AnchorStyles.Right Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom
        Me.Panel3.Anchor = AnchorStyles.Right Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom
    End Sub

#End Region

#Region " Copy Code "

    ''' <summary>
    ''' The values must stay contiguous and in order. stepFirst and stepTable share 0, and stepLast
    ''' and stepCopy share 2. SetStep compares CurrentStep with stepFirst and stepLast.
    ''' </summary>
    Private Enum enumSteps
        stepFirst = 0
        stepTable = 0
        stepLanguage = 1
        stepCopy = 2
        stepLast = 2
        stepCount = 3
    End Enum

    ''' <summary>
    ''' Because values are shared, Select Case on CurrentStep matches stepTable for 0 and stepCopy
    ''' for 2.
    ''' </summary>
    Private CurrentStep As enumSteps
    ''' <summary>
    ''' Holds the result returned by ShowToDbDialog once the modal loop ends.
    ''' </summary>
    Private Response As DialogResult

#Region " Show Dialog "

    ''' <summary>
    ''' Stays -1 when the data set has no OriginalLanguage attribute, and then no language row is
    ''' flagged as original.
    ''' </summary>
    Private mOriginalLcId As Integer = -1
    Private ListOfTablesAndColumns As List(Of clsTableAndColumnListItem)
    Private ListOfSelectedTabsAndCols As List(Of clsTableAndColumnListItem)
    Private ListOfLanguages As List(Of clsBooleanAndLanguage)

    ''' <summary>
    ''' Can be called repeatedly. Each call rebuilds both lists from the data set and rebinds them
    ''' by clearing DataSource first, so earlier ticks and selections are not carried over.
    ''' </summary>
    Public Function ShowToDbDialog() As DialogResult
        Dim mldbColumn As MldbDataSet.mldbColumnsRow
        Dim mldbLanguage As MldbDataSet.mldbLanguagesRow

        ' set default response
        Response = DialogResult.Cancel

        ' Get 'ListOfTablesAndColumns'
        ListOfTablesAndColumns = New List(Of clsTableAndColumnListItem)
        For Each mldbColumn In dsMldb.mldbColumns
            ListOfTablesAndColumns.Add(New clsTableAndColumnListItem(mldbColumn.TableName, mldbColumn.TextColumn, mldbColumn.KeyColumn, mldbColumn.ColumnId, False))
        Next
        Me.bsTableAndColumn.DataSource = Nothing
        Me.bsTableAndColumn.Clear()
        Me.bsTableAndColumn.DataSource = ListOfTablesAndColumns
        Me.dgTables.Refresh()

        ' Get ListOfLanguages
        mOriginalLcId = dsMldb.GetIntegerAttribute("OriginalLanguage", -1)
        ListOfLanguages = New List(Of clsBooleanAndLanguage)
        For Each mldbLanguage In dsMldb.mldbLanguages
            ' The Boolean flags the language whose id matches the stored original language.
            ListOfLanguages.Add(New clsBooleanAndLanguage(mldbLanguage.LanguageId = mOriginalLcId, mldbLanguage.LanguageName, mldbLanguage.LanguageId))
        Next
        Me.bsLanguages.DataSource = Nothing
        Me.bsLanguages.Clear()
        Me.bsLanguages.DataSource = ListOfLanguages
        dgLanguages.Refresh()

        ' SetStep(new step)
        SetStep(enumSteps.stepTable)

        ' Blocks until btCancel_Click or btFinish_Click closes the form.
        Me.ShowDialog()

        ShowToDbDialog = Response
    End Function

#End Region

#Region " Steps management "

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Response = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFinish.Click
        Response = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNext.Click
        If OkToGotoNextStep() Then
            SetStep(GetNextStep())
        End If
    End Sub

    Private Sub btBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBack.Click
        SetStep(GetPrevStep())
    End Sub

    ''' <summary>
    ''' The Else branch covers stepCount, the only other enum value, and maps it to the language
    ''' step. At stepCopy, Next stays on stepCopy.
    ''' </summary>
    Private Function GetNextStep() As enumSteps
        Select Case CurrentStep
            Case enumSteps.stepTable
                GetNextStep = enumSteps.stepLanguage
            Case enumSteps.stepLanguage
                GetNextStep = enumSteps.stepCopy
            Case enumSteps.stepCopy
                GetNextStep = enumSteps.stepCopy
            Case Else
                GetNextStep = enumSteps.stepLanguage
        End Select
    End Function

    Private Function GetPrevStep() As enumSteps

        Select Case CurrentStep
            Case enumSteps.stepTable
                GetPrevStep = enumSteps.stepTable
            Case enumSteps.stepLanguage
                GetPrevStep = enumSteps.stepTable
            Case enumSteps.stepCopy
                GetPrevStep = enumSteps.stepLanguage
            Case Else
                GetPrevStep = enumSteps.stepTable
        End Select

    End Function

    ''' <summary>
    ''' The table step needs at least one ticked column, and the language step needs a selected grid
    ''' row. stepCopy and Else fall through to False, which SetStep uses to keep Finish disabled
    ''' until btStart_Click enables it.
    ''' </summary>
    Private Function OkToGotoNextStep() As Boolean
        Dim blnRetVal As Boolean = False
        Select Case CurrentStep
            Case enumSteps.stepTable
                Return CheckForColumnSelected()
            Case enumSteps.stepLanguage
                Return (Me.dgLanguages.SelectedRows.Count > 0)
            Case enumSteps.stepCopy
            Case Else
        End Select
        Return blnRetVal
    End Function

    Private Sub SetStep(ByVal NewStep As enumSteps)

        CurrentStep = NewStep

        Select Case CurrentStep
            Case enumSteps.stepTable
                Me.Panel1.BringToFront()
            Case enumSteps.stepLanguage
                Me.Panel2.BringToFront()
            Case enumSteps.stepCopy
                Me.Panel3.BringToFront()
        End Select

        ' Back is disabled only on step 0.
        btBack.Enabled = (CurrentStep > enumSteps.stepFirst)

        Select Case CurrentStep
            Case enumSteps.stepTable
            Case enumSteps.stepLanguage
            Case enumSteps.stepCopy
                ' Runs on every entry to the copy step, so the summary reflects changes made after
                ' going Back.
                InitCopyStep()
            Case Else
        End Select

        ' On the last step Finish takes over from Next.
        If CurrentStep < enumSteps.stepLast Then
            btNext.Enabled = OkToGotoNextStep()
            btFinish.Enabled = False
        Else
            btNext.Enabled = False
            btFinish.Enabled = OkToGotoNextStep()
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as any item in the full list has Enabled set. Enabled serves as the
    ''' tick flag of the table grid.
    ''' </summary>
    Private Function CheckForColumnSelected() As Boolean
        Dim blnIsColumnSelected As Boolean = False
        If Not (Me.ListOfTablesAndColumns Is Nothing) Then
            For Each tacItem As clsTableAndColumnListItem In Me.ListOfTablesAndColumns
                If tacItem.Enabled Then
                    blnIsColumnSelected = True
                    Exit For
                End If
            Next
        End If
        Return blnIsColumnSelected
    End Function

    ''' <summary>
    ''' Copies the ticked items into a separate list for the summary grid. The language label shows
    ''' the first selected language row; if none is selected, the label keeps its previous text.
    ''' </summary>
    Private Sub InitCopyStep()

        Me.ListOfSelectedTabsAndCols = New List(Of clsTableAndColumnListItem)

        For Each tcItem As clsTableAndColumnListItem In Me.ListOfTablesAndColumns
            If tcItem.Enabled Then
                Me.ListOfSelectedTabsAndCols.Add(tcItem)
            End If
        Next

        Me.bsSummaryList.DataSource = Me.ListOfSelectedTabsAndCols
        Me.dgSummary.Refresh()

        Dim selRows As DataGridViewSelectedRowCollection = dgLanguages.SelectedRows
        Dim L As clsBooleanAndLanguage
        If selRows.Count > 0 Then
            L = CType(selRows(0).DataBoundItem, clsBooleanAndLanguage)
            lblLanguageName.Text = L.LanguageName
        End If
    End Sub

    Private Sub btStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStart.Click
        Dim Txt As String
        Dim RecordsUpdated As Integer = 0
        Dim RecordsNotFound As Integer = 0
        Dim EmptyStrings As Integer = 0
        ' Integer Nothing is 0, so LangId stays 0 when no language row is selected.
        Dim LangId As Integer = Nothing
        Dim selRows As DataGridViewSelectedRowCollection = dgLanguages.SelectedRows
        Dim L As clsBooleanAndLanguage
        If selRows.Count > 0 Then
            L = CType(selRows(0).DataBoundItem, clsBooleanAndLanguage)
            LangId = L.LanguageID
        End If
        Dim TotCels As Integer = 0


        ' Get total number of cells to copy
        Dim tci As clsTableAndColumnListItem
        For Each tci In ListOfTablesAndColumns
            If tci.Enabled Then
                ' Count(LanguageText) over the rows of this language and column sets the progress
                ' bar range. For example, two ticked columns with 40 and 25 matching text rows
                ' give a Maximum of 65.
                Dim celNumForThisColumn As Integer = CInt(dsMldb.mldbTexts.Compute("Count(LanguageText)", String.Format("LanguageId = {0} AND ColumnId = {1}", LangId, tci.ColumnId)))
                TotCels += celNumForThisColumn
            End If
        Next

        ' 'Ignore empty strings'
        Dim IgnoreEmptyStrings As Boolean = Me.chkIgnoreEmptyStrings.Checked

        With Me.spCopying
            .Minimum = 0
            .Maximum = TotCels
            .Value = 0
        End With

        For Each tci In ListOfTablesAndColumns

            If tci.Enabled Then

                Dim tbl As String = tci.Table
                Dim col As String = tci.Column
                Dim keyCol As String = tci.KeyColumn
                Dim ColId As Integer = tci.ColumnId

                Me.spCopying.Text = tbl

                ' Selects only the key and text columns. The command builder derives from this
                ' SELECT the UPDATE command that da.Update uses, and that derivation needs the key
                ' column to identify rows.
                Dim selQry As String = String.Format("SELECT {0}, {1} FROM {2}", keyCol, col, tbl)
                Dim dt As New DataTable
                Dim da As New OleDb.OleDbDataAdapter(selQry, AdoNetConnection)
                Dim cb As New OleDb.OleDbCommandBuilder(da)
                da.Fill(dt)

                ' Replace texts in this column

                Dim textRows() As DataRow = dsMldb.mldbTexts.Select(String.Format("LanguageId = {0} AND ColumnId = {1}", LangId, tci.ColumnId))

                For Each mtRow As MldbDataSet.mldbTextsRow In textRows

                    ' Search for record
                    Dim Key As Integer = mtRow.KeyId

                    ' Check if text is empty and if 'ignore empty string' is 'true' 
                    Txt = mtRow.LanguageText
                    ' Only trailing whitespace is removed, and the trimmed text is what gets
                    ' written. "Hello  " is stored as "Hello", while "   " becomes empty.
                    Txt = Txt.TrimEnd()
                    ' With the checkbox ticked, empty texts are counted and the row is left
                    ' untouched. With it unticked, an empty string is written over the column
                    ' value.
                    If (Txt.Length = 0) AndAlso (IgnoreEmptyStrings) Then
                        EmptyStrings += 1
                    Else
                        ' Looks up the record by numeric key in the loaded table, and only the
                        ' first match is changed. Keys with no record in the table are counted as
                        ' not found.
                        Dim dr() As DataRow = dt.Select(String.Format("{0}={1}", keyCol, Key))
                        If dr.Length > 0 Then
                            Dim r As DataRow = dr(0)
                            r(col) = Txt
                            RecordsUpdated += 1
                        Else
                            RecordsNotFound += 1
                        End If
                    End If

                    Me.spCopying.Value += 1
                Next
                ' Writes each column's changes at the end of that column's pass. Columns processed
                ' before an exception remain updated.
                da.Update(dt)
            End If
        Next
        spCopying.Text = ml_string(166, "Finished")
        MessageBox.Show(String.Format(ml_string(187, "{0} Records updated"), RecordsUpdated) & vbCrLf & _
                        String.Format(ml_string(188, "{0} Records not found"), RecordsNotFound) & vbCrLf & _
                        String.Format(ml_string(189, "{0} Empty strings ignored"), EmptyStrings), _
                        ml_string(5, "Multi-Language Database"), MessageBoxButtons.OK)
        ' Finish becomes available only after a copy run, since SetStep leaves it disabled on the
        ' copy step.
        btFinish.Enabled = True
    End Sub

    Private Sub btHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHelp.Click
        Help.ShowHelp(Me, HelpFile, HelpProvider1.GetHelpKeyword(Me))
    End Sub

    Private Sub dgTables_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles dgTables.CellValueChanged
        ' Re-evaluates Next whenever a tick in the table grid changes, because SetStep computed it
        ' only when the step was entered.
        btNext.Enabled = CheckForColumnSelected()
    End Sub

    Private Sub dgTables_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgTables.KeyDown
        ' Moves the current cell back to the first column of the current row whenever it lies in a
        ' later column, so keys act on that first column.
        If Not Me.dgTables.CurrentCell Is Nothing AndAlso Me.dgTables.CurrentCell.ColumnIndex > 0 Then
            Me.dgTables.CurrentCell = Me.dgTables.CurrentRow.Cells(0)
        End If
    End Sub
#End Region

#End Region

#Region " ml_UpdateControls, example "

    ''' <summary>
    ''' Called through the LanguageChanged event. Each caption comes from ml_string with a numeric
    ''' id and an English default text. Ids 85 and 86 are reused so that both grids show the same
    ''' Table and Column headers.
    ''' </summary>
    Protected Overridable Sub ml_UpdateControls()

        ' This sub is executed each time the localized strings must be displayed.

        Me.Text = ml_string(81, "Multi-Language Database - Copy To Database")
        btBack.Text = ml_string(17, "<< Back")
        btCancel.Text = ml_string(18, "Cancel")
        btFinish.Text = ml_string(20, "Finish")
        btHelp.Text = ml_string(12, "Help")
        btNext.Text = ml_string(16, "Next >>")
        btStart.Text = ml_string(22, "Start")
        chkIgnoreEmptyStrings.Text = ml_string(82, "Do NOT copy empty strings")
        colTable.HeaderText = ml_string(85, "Table")
        Column2.TrueText = ml_string(32, "Original Language")
        Column.HeaderText = ml_string(86, "Column")
        ColumnDataGridViewTextBoxColumn.HeaderText = ml_string(86, "Column")
        LanguageNameDataGridViewTextBoxColumn.HeaderText = ml_string(87, "Language")
        lblCopy.Text = ml_string(84, "Update the texts in the following columns...")
        lblStoreIn.Text = ml_string(83, "with texts in:")
        lblTitle1.Text = ml_string(53, "Select Tables/Columns")
        lblTitle2.Text = ml_string(54, "Select Language")
        lblTitle3.Text = ml_string(24, "Copy Texts")
        TableDataGridViewTextBoxColumn.HeaderText = ml_string(85, "Table")
    End Sub

    Private Sub frmToDb_Disposed(sender As System.Object, e As System.EventArgs) Handles Me.Disposed
        ' Mirrors the AddHandler in the constructor.
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub


#End Region

End Class
