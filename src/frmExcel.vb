Imports System.Data.OleDb
Imports ClosedXML.Excel

''' <summary>
''' Writes every registered table/column to a worksheet of an Excel file, or reads the texts of
''' such worksheets back into mldbTexts.
''' </summary>
Friend Class frmExcel
    ''' <summary>
    ''' Export ends on stepFile; only Import goes on to stepWorksheets.
    ''' </summary>
    Private Enum enumSteps
        ''' <summary>
        ''' Equal to stepFile, the value 0. SetStep enables Back only for steps above it.
        ''' </summary>
        stepFirst = stepFile
        stepFile = 0
        stepWorksheets = 1
    End Enum

    ''' <summary>
    ''' Read by btFinish_Click to choose between export and import, and by SetStep to compare with
    ''' stepFirst.
    ''' </summary>
    Private CurrentStep As enumSteps
    Private Response As DialogResult
    ''' <summary>
    ''' Set by ListWorksheets when Next is pressed. SetStep on stepWorksheets, the grid handler and
    ''' ImportWorksheets all read this same list.
    ''' </summary>
    Private ListOfWorksheets As List(Of clsWorksheetListItem)

    ' Constructor
    Public Sub New()
        InitializeComponent()
        ' Runs once after InitializeComponent, so the designer sizes are its starting point.
        AdjustFormSize()
        HelpProvider1.HelpNamespace = HelpFile
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    ' Adjust Form Size to Panel Size and position the Panels
    Private Sub AdjustFormSize()
        Dim left As Integer = Panel1.Left
        ' Panel2 takes Panel1's place and size. Only the panel that SetStep brings to front is
        ' seen.
        Panel2.SetBounds(left, left, Panel1.Width, Panel1.Height)
        ' The client area ends one margin, Panel1.Left, to the right of and below btFinish. With
        ' Panel1.Left 8 and btFinish ending at x 400, y 300, the client size is 408 by 308.
        SetClientSizeCore(btFinish.Left + btFinish.Width + left, btFinish.Top + btFinish.Height + left)

        ' Anchors are set after the size because a control keeps its distances to the edges as
        ' they are when Anchor is set. After this, the buttons stay at the bottom and the panels
        ' stretch when the form is resized.
        btCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btHelp.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btBack.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btNext.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btFinish.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Panel1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
        Panel2.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    End Sub

    ''' <summary>
    ''' Returns OK when texts were imported, so the caller reloads the main table.
    ''' </summary>
    Friend Function ShowExcelDialog() As DialogResult
        ' Starts from Cancel on every show, so only a successful import turns it into OK. SetStep
        ' also resets the wizard to its first page.
        Response = DialogResult.Cancel
        SetStep(enumSteps.stepFile)
        ShowDialog()
        Return Response
    End Function

#Region "Wizard steps"

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Response = DialogResult.Cancel
        Close()
    End Sub

    Private Sub btFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFinish.Click
        ' If the export or import throws, the following steps are skipped: the wait cursor stays
        ' and the dialog stays open.
        Cursor = Cursors.WaitCursor
        ' On the file step Finish is enabled only for export. Reaching this branch therefore means
        ' Export; on the worksheet step the else branch imports.
        If CurrentStep = enumSteps.stepFile Then
            ExportToFile(txtFile.Text)
        ElseIf ImportWorksheets(txtFile.Text) Then
            Response = DialogResult.OK
        End If
        Cursor = Cursors.Default
        Close()
    End Sub

    Private Sub btNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNext.Click
        ' The list must exist before SetStep, which checks it for an enabled item. Next is enabled
        ' only when Import is chosen and the file exists.
        bsWorksheets.DataSource = ListWorksheets(txtFile.Text)
        SetStep(enumSteps.stepWorksheets)
    End Sub

    Private Sub btBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBack.Click
        SetStep(enumSteps.stepFile)
    End Sub

    Private Sub SetStep(ByVal NewStep As enumSteps)
        CurrentStep = NewStep
        If CurrentStep = enumSteps.stepFile Then
            Panel1.BringToFront()
            ' Next is enabled only for importing an existing file, and Finish only for exporting
            ' to a named file. On this page at most one of them is enabled.
            btNext.Enabled = rbImport.Checked AndAlso IO.File.Exists(txtFile.Text)
            btFinish.Enabled = rbExport.Checked AndAlso txtFile.Text.Length > 0
        Else
            Panel2.BringToFront()
            btNext.Enabled = False
            ' Finish needs at least one checked worksheet.
            btFinish.Enabled = ListOfWorksheets.Exists(Function(Item As clsWorksheetListItem) Item.Enabled)
        End If
        btBack.Enabled = CurrentStep > enumSteps.stepFirst
    End Sub

    ''' <summary>
    ''' rbExport raises CheckedChanged also when it is cleared by choosing rbImport, so this one
    ''' handler covers both buttons. Each keystroke in txtFile also re-evaluates the buttons.
    ''' </summary>
    Private Sub FileStep_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExport.CheckedChanged, txtFile.TextChanged
        SetStep(enumSteps.stepFile)
    End Sub

    Private Sub btBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBrowse.Click
        Dim dlg As FileDialog
        ' Export needs a file to write and import needs one that exists, hence the two dialog
        ' types.
        If rbExport.Checked Then
            dlg = New SaveFileDialog
        Else
            dlg = New OpenFileDialog
        End If
        dlg.Filter = MLString.ml_string(207, "Excel Workbook (*.xlsx)|*.xlsx")
        dlg.FileName = txtFile.Text
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            ' Setting the text raises TextChanged, which runs FileStep_Changed and updates the
            ' buttons.
            txtFile.Text = dlg.FileName
        End If
        dlg.Dispose()
    End Sub

    ' A worksheet without a matching table/column stays unchecked
    Private Sub dgWorksheets_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgWorksheets.CellValueChanged
        ' Uses the row index as the list index, which relies on the grid rows being in the list's
        ' order.
        Dim Item As clsWorksheetListItem = ListOfWorksheets(e.RowIndex)
        ' A worksheet with ColumnId -1 has no table to import into, so checking it is undone here.
        ' SetStep then recomputes Finish.
        If Item.ColumnId = -1 Then
            Item.Enabled = False
        End If
        SetStep(enumSteps.stepWorksheets)
    End Sub

    Private Sub btHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHelp.Click
        Help.ShowHelp(Me, HelpFile, HelpProvider1.GetHelpKeyword(Me))
    End Sub

#End Region

#Region "Excel file"

    ''' <summary>
    ''' One worksheet name per row of mldbColumns, in its order: table and column joined by "_",
    ''' without the characters Excel refuses, at most 31 characters, and made unique by the
    ''' column id when shortening gave a name twice.
    ''' </summary>
    Private Function SheetNames() As List(Of String)
        Dim Names As New List(Of String)
        For Each ColRow As MldbDataSet.mldbColumnsRow In dsMldb.mldbColumns
            ' For table Orders and column Note/Text, the name becomes Orders_Note_Text.
            Dim Name As String = ColRow.TableName & "_" & ColRow.TextColumn
            For Each c As Char In "[]:*?/\"
                Name = Name.Replace(c, "_"c)
            Next
            ' Excel sheet names hold at most 31 characters.
            Name = Strings.Left(Name, 31)
            If Names.Exists(AddressOf New StringMatch(Name).Matches) Then
                ' Shortened to leave room for "~" and the id, so the result is again at most 31
                ' characters. For ColumnId 12 this is the first 28 characters plus "~12".
                Name = Strings.Left(Name, 30 - CStr(ColRow.ColumnId).Length) & "~" & ColRow.ColumnId
            End If
            ' Names keeps the order of mldbColumns, so index i names the column row at index i.
            ' ExportToFile and ListWorksheets both rely on that.
            Names.Add(Name)
        Next
        Return Names
    End Function

    ''' <summary>
    ''' One worksheet per registered table/column: key, original text and one column per
    ''' language, one row per row of the table as the main window shows it.
    ''' </summary>
    Friend Sub ExportToFile(ByVal FileName As String)
        Dim Names As List(Of String) = SheetNames()
        Dim Languages As New List(Of clsBooleanAndLanguage)
        For Each LangRow As MldbDataSet.mldbLanguagesRow In dsMldb.mldbLanguages
            ' The language at index i of this list becomes worksheet column i + 3, after the key
            ' and the original text.
            Languages.Add(New clsBooleanAndLanguage(False, LangRow.LanguageName, LangRow.LanguageId))
        Next

        Using wb As New XLWorkbook()
            For Each ColRow As MldbDataSet.mldbColumnsRow In dsMldb.mldbColumns
                ' Worksheets.Count before the Add is the number of sheets already written, so the
                ' n-th column row takes the n-th name. The first sheet gets Names(0).
                Dim ws As IXLWorksheet = wb.Worksheets.Add(Names(wb.Worksheets.Count))
                ws.Cell(1, 1).SetValue(ColRow.KeyColumn)
                ws.Cell(1, 2).SetValue(ColRow.TextColumn)
                For i As Integer = 0 To Languages.Count - 1
                    ws.Cell(1, i + 3).SetValue(Languages(i).LanguageName)
                Next

                ' The worksheet row of each key
                Dim KeyRows As New Dictionary(Of Integer, Integer)
                ' Reads the live table through the open connection, with the registered names put
                ' in brackets as identifiers.
                Dim cm As New OleDbCommand(String.Format("SELECT [{0}], [{1}] FROM [{2}]", ColRow.KeyColumn, ColRow.TextColumn, ColRow.TableName), AdoNetConnection)
                ' Closed also when a key is no integer, so the connection is free again.
                Using rd As OleDbDataReader = cm.ExecuteReader
                    While rd.Read
                        ' Row 1 holds the headers, so the first key lands in row 2 and the second
                        ' in row 3.
                        Dim Row As Integer = KeyRows.Count + 2
                        ' A key that appears twice makes Add throw, which ends the export.
                        KeyRows.Add(CInt(rd.Item(0)), Row)
                        ws.Cell(Row, 1).SetValue(CInt(rd.Item(0)))
                        ' A null original text leaves the cell empty.
                        If Not IsDBNull(rd.Item(1)) Then ws.Cell(Row, 2).SetValue(CStr(rd.Item(1)))
                    End While
                End Using
                cm.Dispose()

                ' Translations come from the in-memory mldbTexts, not from the database. Texts of
                ' other columns, or of keys no longer in the table, are skipped.
                For Each TextRow As MldbDataSet.mldbTextsRow In dsMldb.mldbTexts
                    If TextRow.ColumnId = ColRow.ColumnId AndAlso KeyRows.ContainsKey(TextRow.KeyId) Then
                        ' FindIndex gives the language's list index. With languages [English,
                        ' German], a German text goes to column 4.
                        ws.Cell(KeyRows(TextRow.KeyId), 3 + Languages.FindIndex(AddressOf New clsBooleanAndLanguageMatchId(TextRow.LanguageId).Matches)).SetValue(TextRow.LanguageText)
                    End If
                Next
            Next
            ' SaveAs writes the whole workbook at once, replacing any file of that name.
            wb.SaveAs(FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Lists the worksheets of the file; those named as ExportToFile names a registered
    ''' table/column are checked, the others get ColumnId -1.
    ''' </summary>
    Friend Function ListWorksheets(ByVal FileName As String) As List(Of clsWorksheetListItem)
        Dim Names As List(Of String) = SheetNames()
        ListOfWorksheets = New List(Of clsWorksheetListItem)
        ' The workbook is opened here only for its sheet names and closed again. ImportWorksheets
        ' opens it once more.
        Using wb As New XLWorkbook(FileName)
            For Each ws As IXLWorksheet In wb.Worksheets
                ' Matching against SheetNames gives the index into mldbColumns used below.
                Dim i As Integer = Names.FindIndex(AddressOf New StringMatch(ws.Name).Matches)
                If i < 0 Then
                    ' ColumnId -1 marks a sheet with no registered table/column. The grid handler
                    ' keeps such a row unchecked.
                    ListOfWorksheets.Add(New clsWorksheetListItem(ws.Name, MLString.ml_string(206, "(no matching table/column)"), -1, False))
                Else
                    ' This is the same position as in Names, because SheetNames walks mldbColumns
                    ' in order.
                    Dim ColRow As MldbDataSet.mldbColumnsRow = dsMldb.mldbColumns(i)
                    ListOfWorksheets.Add(New clsWorksheetListItem(ws.Name, ColRow.TableName & " / " & ColRow.TextColumn, ColRow.ColumnId))
                End If
            Next
        End Using
        Return ListOfWorksheets
    End Function

    ''' <summary>
    ''' Saves every cell under a language header of the checked worksheets; an emptied cell
    ''' deletes the text. Returns True when a worksheet was imported.
    ''' </summary>
    Friend Function ImportWorksheets(ByVal FileName As String) As Boolean
        Dim Imported As Boolean = False
        Using wb As New XLWorkbook(FileName)
            For Each Item As clsWorksheetListItem In ListOfWorksheets
                If Item.Enabled Then
                    ' The sheet is found again by the name stored in the list item.
                    Dim ws As IXLWorksheet = wb.Worksheet(Item.Worksheet)
                    ' The row is looked up by ColumnId rather than by position, because the list
                    ' item stores the id.
                    Dim ColRow As MldbDataSet.mldbColumnsRow = dsMldb.mldbColumns.FindByColumnId(Item.ColumnId)
                    Dim Headers As New List(Of String)
                    ' Row 1 across all used columns gives the headers. Headers(0) is column A.
                    For c As Integer = 1 To ws.LastColumnUsed().ColumnNumber()
                        Headers.Add(ws.Cell(1, c).GetString())
                    Next
                    For Each LangRow As MldbDataSet.mldbLanguagesRow In dsMldb.mldbLanguages
                        ' Language columns follow key and original text
                        Dim Col As Integer = Headers.FindIndex(2, AddressOf New StringMatch(LangRow.LanguageName).Matches) + 1
                        If Col > 0 Then
                            ' RowsUsed also returns the header row, which the check below skips.
                            For Each xlRow As IXLRow In ws.RowsUsed()
                                If xlRow.RowNumber() > 1 Then
                                    ' The key comes from column A as an integer. A cell that is
                                    ' not a number makes GetValue throw.
                                    Dim Key As Integer = xlRow.Cell(1).GetValue(Of Integer)()
                                    Dim Text As String = xlRow.Cell(Col).GetString()
                                    ' Every data row is passed, including unchanged rows and empty
                                    ' cells.
                                    dsMldb.SaveText(LangRow, ColRow, Key, Text)
                                End If
                            Next
                        End If
                    Next
                    ' Set for each checked sheet, even one without any language header.
                    Imported = True
                End If
            Next
        End Using
        Return Imported
    End Function

#End Region

    Protected Overridable Sub ml_UpdateControls()
        Me.Text = MLString.ml_string(44, "Excel Import/Export")
        btBack.Text = MLString.ml_string(17, "<< Back")
        btCancel.Text = MLString.ml_string(18, "Cancel")
        btFinish.Text = MLString.ml_string(20, "Finish")
        btHelp.Text = MLString.ml_string(12, "Help")
        btNext.Text = MLString.ml_string(16, "Next >>")
        lblTitle1.Text = MLString.ml_string(208, "Export or Import")
        rbExport.Text = MLString.ml_string(200, "Export texts to an Excel file")
        rbImport.Text = MLString.ml_string(201, "Import texts from an Excel file")
        lblFile.Text = MLString.ml_string(202, "Excel file:")
        lblTitle2.Text = MLString.ml_string(203, "Select Worksheets")
        colWorksheet.HeaderText = MLString.ml_string(204, "Worksheet")
        colTableAndColumn.HeaderText = MLString.ml_string(205, "Table / Column")
    End Sub

    Private Sub frmExcel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Without this, the shared event would keep a reference to the disposed form.
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub
End Class
