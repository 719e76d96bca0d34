Imports ClosedXML.Excel
Imports MLDB

''' <summary>
''' Tests an export to a workbook and an import back from it, through frmExcel driven as a user
''' would.
''' </summary>
Public Class ExcelTests

    Private ReadOnly Cs As String = TestDatabase.Create
    ''' <summary>
    ''' Appends .xlsx to the temp name; the extensionless temp file itself is left in place.
    ''' </summary>
    Private ReadOnly File As String = IO.Path.GetTempFileName & ".xlsx"

    ' Two registered columns in two tables, two languages.
    Public Sub New()
        ' Colors is keyed by Code 5, Products key 2 has a NULL name and no texts, and only
        ' Products key 1 has an English text.
        TestDatabase.Sql(Cs, "CREATE TABLE Products (Id INTEGER PRIMARY KEY, Name NVARCHAR(50));
            INSERT INTO Products VALUES (1, 'Apple'), (2, NULL);
            CREATE TABLE Colors (Code INTEGER PRIMARY KEY, Descr NVARCHAR(50));
            INSERT INTO Colors VALUES (5, 'Red');
            INSERT INTO mldbLanguages VALUES (1033, 'English'), (1031, 'German');
            INSERT INTO mldbColumns VALUES (1, 'Products', 'Name', 'Id'), (2, 'Colors', 'Descr', 'Code');
            INSERT INTO mldbTexts VALUES (1031, 1, 1, 'Apfel'), (1033, 1, 1, 'Apple'), (1031, 2, 5, 'Rot')")
        modGlobal.AdoNetConnection = TestDatabase.Open(Cs)
        modGlobal.dsMldb = New MldbDataSet
        modGlobal.dsMldb.Initialise(modGlobal.AdoNetConnection)
    End Sub

    ' Runs the wizard as a user: Export or Import of File, Next when importing, Check, then Finish
    ' (Cancel when Finish is disabled).
    Private Function RunWizard(ByVal Import As Boolean, Optional ByVal Check As Action(Of frmExcel) = Nothing) As DialogResult
        ' Any failure is kept and rethrown after the form closes; Finish or Cancel is clicked
        ' either way, so the dialog always returns.
        Dim failure As Exception = Nothing
        Using f As New frmExcel
            AddHandler f.Shown, Sub()
                                    Try
                                        f.rbImport.Checked = Import
                                        f.txtFile.Text = File
                                        ' An import needs Next to reach its worksheet list; an
                                        ' export does not.
                                        If Import Then f.btNext.PerformClick()
                                        If Check IsNot Nothing Then Check(f)
                                    Catch ex As Exception
                                        failure = ex
                                    End Try
                                    ' The export path ends with Finish disabled, so the result is
                                    ' Cancel, which the first assertion expects.
                                    If f.btFinish.Enabled Then f.btFinish.PerformClick() Else f.btCancel.PerformClick()
                                End Sub
            RunWizard = f.ShowExcelDialog()
        End Using
        If failure IsNot Nothing Then Throw failure
    End Function

    Private Function German(ByVal ColumnId As Integer, ByVal KeyId As Integer) As Object
        ' Parameters bind to the ? marks by position.
        Return TestDatabase.Sql(Cs, "SELECT LanguageText FROM mldbTexts WHERE LanguageId = 1031 AND ColumnId = ? AND KeyId = ?", ColumnId, KeyId)
    End Function

    <Fact>
    Public Sub ExportWritesTheGridAndImportSavesTheChangedTranslation()
        Assert.Equal(DialogResult.Cancel, RunWizard(False))
        Using wb As New XLWorkbook(File)
            Dim Sheets As New List(Of String)
            For Each ws As IXLWorksheet In wb.Worksheets
                Dim Text As String = ws.Name
                ' Each used row becomes its first four cells, each followed by a semicolon.
                For Each Row As IXLRow In ws.RowsUsed()
                    Text &= "|"
                    For c As Integer = 1 To 4
                        Text &= Row.Cell(c).GetString() & ";"
                    Next
                Next
                Sheets.Add(Text)
            Next
            ' Each sheet is named Table_Column and holds key, text, German, English; cells with no
            ' text stay empty.
            Assert.Equal({"Products_Name|Id;Name;German;English;|1;Apple;Apfel;Apple;|2;;;;",
                          "Colors_Descr|Code;Descr;German;English;|5;Red;Rot;;"}, Sheets)
            ' Row 2, column 3 is the German text for Products key 1.
            wb.Worksheet("Products_Name").Cell(2, 3).SetValue("Apfelbaum")
            wb.Save()
        End Using

        Assert.Equal(DialogResult.OK, RunWizard(True))
        Assert.Equal("Apfelbaum", German(1, 1))
        ' The import updates the in-memory dataset as well as the file.
        Assert.Equal("Apfelbaum", dsMldb.mldbTexts.FindByLanguageIdColumnIdKeyId(1031, 1, 1).LanguageText)
        ' Empty cells add no texts
        Assert.Equal(3L, TestDatabase.Sql(Cs, "SELECT Count(*) FROM mldbTexts"))
    End Sub

    <Fact>
    Public Sub AWorksheetMatchingNoColumnStaysUncheckedAndIsNotImported()
        RunWizard(False)
        Using wb As New XLWorkbook(File)
            ' A copy named Notes carries a changed German text; it must not be imported.
            wb.Worksheet("Products_Name").CopyTo("Notes").Cell(2, 3).SetValue("Birne")
            wb.Save()
        End Using

        Assert.Equal(DialogResult.OK, RunWizard(True, Sub(f)
                                                           ' Row 2 is the third row, after the two sheets that
                                                           ' match a column.
                                                           Dim Notes As clsWorksheetListItem = f.dgWorksheets.Rows(2).DataBoundItem
                                                           ' A sheet that matches no column has ColumnId -1 and
                                                           ' is not enabled.
                                                           Assert.Equal({"Notes", "-1", "False"}, {Notes.Worksheet, CStr(Notes.ColumnId), CStr(Notes.Enabled)})
                                                           ' The user ticks it: it stays unticked
                                                           f.dgWorksheets.Rows(2).Cells(0).Value = New clsBooleanAndText(True, "Notes")
                                                           ' Setting the cell tries to tick it, but Enabled
                                                           ' stays False.
                                                           Assert.False(Notes.Enabled)
                                                       End Sub))
        ' German key 1 keeps its old text, so Birne from Notes was not imported.
        Assert.Equal("Apfel", German(1, 1))
    End Sub

End Class
