' Runs a three-step wizard that registers one text column of a database table for multi-language
' storage and can then copy that column's current texts. SetStep brings one of three stacked
' panels to the front, sets Back, Next and Finish, and reloads the table or column list. Selecting
' a grid row sets SelectedTable, KeyColumn or SelectedColumn. Next checks the step with
' OkToGotoNextStep, and on leaving the column step it calls AddEntryToMldbColumns, the only place
' that sets Response to OK. On the copy step, Start reads every row of the chosen table and saves
' each non-null text for the original language.
Option Strict On
Option Explicit On 

Imports ADODB
Imports System.Data.OleDb
Imports System.Data
Imports ADOX
Imports MlRuntime

Friend Class frmAddTable

    Private Enum enumSteps
        ''' <summary>
        ''' stepFirst and stepLast refer to later members, so they evaluate to 0 and 2. SetStep uses
        ''' them to set the buttons: Back needs a step above 0, and Finish needs step 2.
        ''' </summary>
        stepFirst = stepTable
        stepTable = 0
        stepColumn = 1
        stepLast = stepCopy
        stepCopy = 2
        stepCount = 3
    End Enum

    ''' <summary>
    ''' Starts as 0 (stepTable) by default, so a new form opens on the table step.
    ''' </summary>
    Private CurrentStep As enumSteps

    ''' <summary>
    ''' Stays Cancel unless AddEntryToMldbColumns succeeds. From then on the dialog reports OK even
    ''' if it is closed with Cancel on the copy step.
    ''' </summary>
    Private Response As DialogResult
    Private SelectedTable As ADOX.Table
    Private SelectedColumn As String
    ''' <summary>
    ''' The primary key name of the selected table, taken from the list item. It is empty when no
    ''' selectable table is chosen.
    ''' </summary>
    Private KeyColumn As String
    ''' <summary>
    ''' Filled by dsMldb.AddColumn in AddEntryToMldbColumns. btStart_Click later reads its ColumnId
    ''' and TableName.
    ''' </summary>
    Private mColumnRow As MldbDataSet.mldbColumnsRow = Nothing

    Private ListOfTables As List(Of clsTableListItem)
    Private ListOfColumns As List(Of clsColumnListItem)

#Region " Windows Form-Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Required by the Windows Form Designer
        InitializeComponent()

        AdjustFormSize()

        HelpProvider1.HelpNamespace = HelpFile

        ' The handler is attached to a shared event, so frmAddTable_Disposed removes it again.
        ' Otherwise the event would keep calling a disposed form.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    Private mPicKey As stdole.StdPicture

#End Region

    Private Sub AdjustFormSize()
        'Panel2 ist zunächst identisch mit Panel1
        Dim PanelLeft As Integer = Panel1.Left

        ' Panel2 and Panel3 are laid exactly over Panel1, so only the panel brought to the front
        ' is visible. PanelLeft serves as both the left and the top margin.
        Panel2.SetBounds(PanelLeft, PanelLeft, Panel1.Width, Panel1.Height)
        Panel3.SetBounds(PanelLeft, PanelLeft, Panel1.Width, Panel1.Height)
        ' The client area ends one margin to the right of and below btFinish. For example, if
        ' btFinish spans 400..475 horizontally and the margin is 8, the client width becomes 483.
        Me.SetClientSizeCore(btFinish.Left + btFinish.Width + PanelLeft, btFinish.Top + btFinish.Height + PanelLeft)

        'Change Anchors to allow resizing
        btCancel.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
        btHelp.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
        btBack.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
        btNext.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
        btFinish.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom

        ' The anchors are set only after the size is fixed. After that, the panels stretch with
        ' the form, Cancel and Help stay bottom-left, and the navigation buttons stay
        ' bottom-right.
        Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
        Panel2.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
        Panel3.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
    End Sub

    Public Function ShowAddTableDialog() As DialogResult
        Response = DialogResult.Cancel
        ' CurrentStep is still stepTable on the first call, so this loads the table list before
        ' the modal dialog appears.
        SetStep(CurrentStep)
        ShowDialog()
        Return Response
    End Function

    Private Function GetNextStep() As enumSteps
        Select Case CurrentStep
            Case enumSteps.stepTable
                Return enumSteps.stepColumn
            Case enumSteps.stepColumn
                Return enumSteps.stepCopy
            Case enumSteps.stepCopy
                ' The last step maps to itself. The final Return is reached only for values
                ' outside the three named steps.
                Return enumSteps.stepCopy
        End Select
        Return enumSteps.stepTable
    End Function

    Private Function GetPrevStep() As enumSteps
        Select Case CurrentStep
            Case enumSteps.stepTable
                Return enumSteps.stepTable
            Case enumSteps.stepColumn
                Return enumSteps.stepTable
            Case enumSteps.stepCopy
                Return enumSteps.stepColumn
        End Select
        Return enumSteps.stepTable
    End Function

    Private Function OkToGotoNextStep() As Boolean
        Select Case CurrentStep
            Case enumSteps.stepTable
                Return SelectedTable IsNot Nothing
            Case enumSteps.stepColumn
                Return SelectedColumn IsNot Nothing
            ' The copy step has no next step, so it falls through to False.
            Case enumSteps.stepCopy
        End Select
        Return False
    End Function

    Private Sub SetStep(ByVal NewStep As enumSteps)
        CurrentStep = NewStep

        'Bring correct panel to the front
        Select Case CurrentStep
            Case enumSteps.stepTable
                Panel1.BringToFront()
            Case enumSteps.stepColumn
                Panel2.BringToFront()
            Case enumSteps.stepCopy
                Panel3.BringToFront()
        End Select

        'Set buttons
        btBack.Enabled = (CurrentStep > enumSteps.stepFirst)
        ' These enable rules are partly overridden right below. InitListOfTables and
        ' InitListOfColumns disable Next again until a valid row is selected.
        btNext.Enabled = (CurrentStep < enumSteps.stepLast)
        btFinish.Enabled = (CurrentStep = enumSteps.stepLast)

        Select Case CurrentStep
            Case enumSteps.stepTable
                InitListOfTables()
            Case enumSteps.stepColumn
                InitListOfColumns()
            Case enumSteps.stepCopy

        End Select

    End Sub

    Private Sub btNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNext.Click
        Dim TestOk As Boolean = OkToGotoNextStep()

        If TestOk Then
            Select Case CurrentStep
                Case enumSteps.stepCopy

                Case enumSteps.stepTable

                Case enumSteps.stepColumn
                    ' Registering the column happens here, before the copy panel is shown. If it
                    ' fails, the wizard stays on the column step. Going Back and then Next again
                    ' calls AddColumn again with the same table and column.
                    TestOk = AddEntryToMldbColumns()
                Case Else

            End Select

        End If

        If TestOk Then
            SetStep(GetNextStep())
        End If
    End Sub

    Private Sub btBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBack.Click
        SetStep(GetPrevStep())
    End Sub

    Private Sub InitListOfTables()
        Dim Cat As Catalog
        Dim dtOleDbKeys As System.Data.DataTable = Nothing
        Dim daOleDbKeys As System.Data.OleDb.OleDbDataAdapter = Nothing

        ' Key information for SQL Server OLE DB providers is read once for all tables from
        ' INFORMATION_SCHEMA. It yields one row per primary-key column, and the loop below filters
        ' it per table.
        If AdoNetConnection.Provider.StartsWith("SQLOLEDB") Then
            Dim Sql As String = _
                "SELECT *  FROM INFORMATION_SCHEMA.TABLE_CONSTRAINTS " & _
                "       T,       INFORMATION_SCHEMA.CONSTRAINT_COLUMN_USAGE " & _
                " C WHERE T.CONSTRAINT_TYPE = 'PRIMARY KEY'  " & _
                " AND C.CONSTRAINT_NAME = T.CONSTRAINT_NAME"


            dtOleDbKeys = New System.Data.DataTable
            daOleDbKeys = New System.Data.OleDb.OleDbDataAdapter(Sql, AdoNetConnection)
            daOleDbKeys.Fill(dtOleDbKeys)
        End If

        'Build catalog and connect
        Cat = New CatalogClass()
        ' ADOX enumerates the tables over the classic ADO connection, while the key query above
        ' and the copy in btStart_Click use the ADO.NET connection.
        Cat.ActiveConnection = AdoConnection

        'Fill src
        Dim aTable As Table
        Dim aTableItem As clsTableListItem
        Dim aKey As Key
        Dim Column As ADOX.Column
        Dim ColumnTypeName As String

        ListOfTables = New List(Of clsTableListItem)

        For Each aTable In Cat.Tables
            aTableItem = New clsTableListItem(aTable)
            ListOfTables.Add(aTableItem)

            'Suche Primary Keys
            Dim IsIdentity As Boolean = False
            If AdoNetConnection.Provider.StartsWith("SQLOLEDB") Then
                Dim FoundRows() As DataRow
                ' Single quotes are doubled because the name is embedded in a DataTable filter
                ' expression. The match is on TABLE_NAME only.
                FoundRows = dtOleDbKeys.Select( _
                    "TABLE_NAME = '" & Replace(aTable.Name, "'", "''") & "'")

                ' The number of key rows decides the display. With none the key reads "(None)",
                ' with one it reads the column name, its ADOX type name and an identity flag set
                ' for adInteger columns, and with two or more it reads "(Multiple)".
                Select Case FoundRows.Length
                    Case 0
                        aTableItem.SetKey(ml_string(130, "(None)"), "", False)
                    Case 1
                        Column = aTable.Columns(FoundRows(0)("COLUMN_NAME"))
                        ColumnTypeName = ADOX.DataTypeEnum.GetName( _
                            Column.Type.GetType, Column.Type)
                        IsIdentity = (Column.Type = ADOX.DataTypeEnum.adInteger)
                        aTableItem.SetKey(Column.Name, ColumnTypeName, IsIdentity)
                    Case Else
                        aTableItem.SetKey(ml_string(131, "(Multiple)"), "", False)

                End Select
            End If

            ' For Jet providers the keys come from ADOX itself. Only primary keys are considered,
            ' with the same none, one or multiple cases as above. Tables under any other provider
            ' get no SetKey call.
            If AdoNetConnection.Provider.StartsWith("Microsoft.Jet") Then
                For Each aKey In aTable.Keys
                    If aKey.Type = KeyTypeEnum.adKeyPrimary Then
                        Select Case aKey.Columns.Count
                            Case 0
                                aTableItem.SetKey(ml_string(130, "(None)"), "", False)
                            Case 1
                                Column = aKey.Columns(0)

                                Column = aTable.Columns(Column.Name) 'Typ kann nicht direkt aus Column übernommen werden

                                ColumnTypeName = ADOX.DataTypeEnum.GetName( _
                                    Column.Type.GetType, Column.Type)
                                IsIdentity = (Column.Type = ADOX.DataTypeEnum.adInteger)
                                aTableItem.SetKey(Column.Name, ColumnTypeName, IsIdentity)
                            Case Else
                                aTableItem.SetKey(ml_string(131, "(Multiple)"), "", False)
                        End Select
                    End If
                Next
            End If
        Next

        bsTables.DataSource = ListOfTables
        dgTables.Refresh()
        ' Next stays off until dgTables_SelectionChanged accepts a row.
        btNext.Enabled = False
    End Sub

    Private Sub InitListOfColumns()
        ' This overwrites the translated title with a fixed English text that includes the table
        ' name.
        lblTitle2.Text = "Select Column in Table: " & SelectedTable.Name


        ListOfColumns = New List(Of clsColumnListItem)

        Dim column As ADOX.Column
        Dim columnItem As clsColumnListItem
        For Each column In SelectedTable.Columns
            columnItem = New clsColumnListItem(column)
            ListOfColumns.Add(columnItem)
            ' The comparison ignores case, so a key stored as "ID" still marks a column named
            ' "Id".
            If String.Compare(columnItem.Name, KeyColumn, True) = 0 Then
                columnItem.IsKey = True
            End If
        Next

        bsColumns.DataSource = ListOfColumns
        dgColumns.Refresh()
        btNext.Enabled = False
        btFinish.Enabled = False
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub btFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFinish.Click
        Me.Close()
    End Sub

    Private Function AddEntryToMldbColumns() As Boolean
        Dim Result As Boolean = False
        ' VB string comparison treats Nothing as equal to "", so an unset SelectedColumn or
        ' KeyColumn also triggers its message.
        If SelectedTable.Name = "" Then
            MessageBox.Show("Error: SelectedTable.Name = """"", ml_string(5, "Multi-Language Database"))
        ElseIf SelectedColumn = "" Then
            MessageBox.Show("Error: SelectedColumn = """"", ml_string(5, "Multi-Language Database"))
        ElseIf KeyColumn = "" Then
            MessageBox.Show("Error: KeyColumn = """"", ml_string(5, "Multi-Language Database"))
        Else
            ' A False return is reported to the user as a column that was already selected.
            Dim RetVal As Boolean = dsMldb.AddColumn( _
                SelectedTable.Name, SelectedColumn, KeyColumn, mColumnRow)

            If RetVal Then
                'Continue
                Response = DialogResult.OK
                Result = True
            Else
                MessageBox.Show(ml_string(135, "This column has already been selected"), _
                    ml_string(5, "Multi-Language Database"), _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        Return Result
    End Function

    Private Sub btStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStart.Click

        'Anzahl Sätze bestimmen
        Dim Count As Integer = 0
        Dim TableName As String
        TableName = SelectedTable.Name
        ' The row count only sets the progress bar maximum. Each loop pass below advances the bar
        ' by one, whether or not the row's text is saved.
        Dim cmd As OleDbCommand = New OleDbCommand( _
                "SELECT Count(*) FROM " & QuoteIdentifier(TableName), AdoNetConnection)
        Count = CInt(cmd.ExecuteScalar)
        cmd.Connection = Nothing
        cmd.Dispose()
        cmd = Nothing


        Dim LanguageId As Integer
        ' -1 is the fallback when the attribute is absent. The language row is then looked up by
        ' that id.
        LanguageId = dsMldb.GetIntegerAttribute("OriginalLanguage", -1)

        Dim ColumnId As Integer
        ColumnId = mColumnRow.ColumnId

        Dim LanguageRow As MldbDataSet.mldbLanguagesRow
        LanguageRow = dsMldb.mldbLanguages.FindByLanguageId(LanguageId)

        'Progressbar vorbereiten
        With pbCopying
            .Minimum = 0
            .Maximum = Count
            .Value = 0
        End With


        'SQL-Statement addTextToTable bereitstellen

        Dim sql As String = String.Format( _
            " SELECT {0}, {1} FROM {2}", _
            QuoteIdentifier(KeyColumn), QuoteIdentifier(SelectedColumn), _
            QuoteIdentifier(mColumnRow.TableName))

        Dim cmdToRead As OleDbCommand
        cmdToRead = New OleDbCommand(sql, AdoNetConnection)

        'Datareader
        Dim dr As OleDbDataReader
        dr = cmdToRead.ExecuteReader()
        Dim KeyValue As Integer
        Dim MyText As String


        While dr.Read()
            ' CInt requires a key value that converts to Integer. A non-numeric key raises an
            ' exception here.
            KeyValue = CInt(dr(KeyColumn))
            ' A NULL text is skipped, as the copy from the target database skips it.
            If Not IsDBNull(dr(SelectedColumn)) Then
                MyText = CStr(dr(SelectedColumn))
                dsMldb.SaveText(LanguageRow, mColumnRow, KeyValue, MyText)
            End If
            pbCopying.Value += 1
        End While
        dr.Close()
        cmdToRead.Dispose()

    End Sub

    Private Shared Function QuoteIdentifier(ByVal Name As String) As String
        ' The name is wrapped in brackets and each ] is doubled. For example, a]b becomes [a]]b].
        Return "[" & Replace(Name, "]", "]]") & "]"
    End Function

    Private Sub btHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHelp.Click
        Help.ShowHelp(Me, HelpFile, HelpProvider1.GetHelpKeyword(Me))
    End Sub

    Private Sub dgTables_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTables.SelectionChanged
        Dim TableItem As clsTableListItem = Nothing

        If dgTables.SelectedRows.Count > 0 Then
            TableItem = TryCast(dgTables.SelectedRows(0).DataBoundItem, clsTableListItem)
        End If

        ' A row whose item reports CanBeSelected as False clears the selection state, so Next
        ' cannot proceed with it.
        If TableItem Is Nothing OrElse Not TableItem.CanBeSelected Then
            SelectedTable = Nothing
            KeyColumn = ""
            btNext.Enabled = False
        Else
            SelectedTable = TableItem.Table
            ' This key is used later to mark the key column and as the key in AddColumn and in the
            ' copy query.
            KeyColumn = TableItem.PrimaryKey
            btNext.Enabled = True
        End If
    End Sub

    Private Sub dgTables_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgTables.DoubleClick
        If btNext.Enabled Then
            ' A double-click acts like Next, but only when the current selection has already
            ' enabled Next.
            btNext_Click(sender, e)
        End If
    End Sub

    Private Sub dgColumns_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgColumns.DoubleClick
        If btNext.Enabled Then
            btNext_Click(sender, e)
        End If
    End Sub

    Private Sub dgColumns_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgColumns.RowPrePaint
        Try
            Dim dgv As DataGridView
            Dim ColumnItem As IEnabled

            dgv = CType(sender, DataGridView)
            ' If the bound item is not a clsColumnListItem, ColumnItem is Nothing. The Catch below
            ' swallows the resulting exception, and that row keeps its default style.
            ColumnItem = TryCast(dgv.Rows(e.RowIndex).DataBoundItem, clsColumnListItem)
            With dgv.Rows(e.RowIndex).DefaultCellStyle
                ' Enabled rows only get black text. Disabled rows also get grey background and
                ' selection colours so they look unavailable even when selected.
                If ColumnItem.Enabled Then
                    .ForeColor = Color.Black
                Else
                    .ForeColor = Color.DimGray
                    .BackColor = Color.GhostWhite
                    .SelectionForeColor = Color.GhostWhite
                    .SelectionBackColor = Color.DarkGray
                End If
            End With

        Catch ex As Exception
            'ignore exceptions
        End Try
    End Sub

    Private Sub dgColumns_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgColumns.SelectionChanged
        Dim ColumnItem As clsColumnListItem = Nothing

        If dgColumns.SelectedRows.Count > 0 Then
            ColumnItem = TryCast(dgColumns.SelectedRows(0).DataBoundItem, clsColumnListItem)
        End If

        If ColumnItem Is Nothing OrElse Not ColumnItem.Enabled Then
            ' Nothing here makes OkToGotoNextStep return False for the column step.
            SelectedColumn = Nothing
            btNext.Enabled = False
        Else
            SelectedColumn = ColumnItem.Name
            btNext.Enabled = True
        End If
    End Sub

    Protected Overridable Sub ml_UpdateControls()
        ' Each text comes from ml_string using a numeric id, with the English default given in the
        ' call. This runs again whenever the runtime raises LanguageChanged.
        Me.Text = ml_string(5, "Multi-Language Database")
        btBack.Text = ml_string(17, "<< Back")
        btCancel.Text = ml_string(18, "Cancel")
        btFinish.Text = ml_string(20, "Finish")
        btHelp.Text = ml_string(12, "Help")
        btNext.Text = ml_string(16, "Next >>")
        btStart.Text = ml_string(22, "Start")
        DataType.HeaderText = ml_string(96, "Data Type")
        KeyTypeDataGridViewTextBoxColumn.HeaderText = ml_string(99, "Key type")
        Label1.Text = ml_string(21, "Alternativly, you can do this later using the ""Copy from Database"" command.")
        lblCopy.Text = ml_string(23, "Click on Start to save the current texts in the seleted table as the texts for the original database language.")
        lblTitle1.Text = ml_string(19, "Select Table")
        lblTitle2.Text = ml_string(15, "Select Column")
        lblTitle3.Text = ml_string(24, "Copy Texts")
        NameAndIsKeyDataGridViewTextBoxColumn.HeaderText = ml_string(95, "Name")
        NumberOfColumnsAndStatusDataGridViewTextBoxColumn.HeaderText = ml_string(97, "Columns")
        PrimaryKeyDataGridViewTextBoxColumn.HeaderText = ml_string(98, "Key")
        TableNameAndStatusDataGridViewTextBoxColumn.HeaderText = ml_string(85, "Table")
    End Sub

    Private Sub frmAddTable_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub
End Class
