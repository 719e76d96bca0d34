Imports MLDB

''' <summary>
''' Checks that the main form builds its tabs and grid from the registered columns and saves an edit
''' straight to the file.
''' </summary>
Public Class MainGridTests

    <Fact>
    Public Sub TabsShowEachColumnAndAnEditedCellIsSavedAtOnce()
        Dim Cs As String = TestDatabase.Create
        TestDatabase.Sql(Cs, "CREATE TABLE Products (Id INTEGER PRIMARY KEY, Name NVARCHAR(50))")
        ' Id 3 is the key the saved text is later looked up by.
        TestDatabase.Sql(Cs, "INSERT INTO Products VALUES (?, ?)", 3, "Apple")
        TestDatabase.Sql(Cs, "INSERT INTO mldbLanguages VALUES (?, ?)", 1031, "German")
        TestDatabase.Sql(Cs, "INSERT INTO mldbColumns VALUES (?, ?, ?, ?)", 7, "Products", "Name", "Id")
        ' The Id column is registered too, so there are two tabs for one table.
        TestDatabase.Sql(Cs, "INSERT INTO mldbColumns VALUES (?, ?, ?, ?)", 8, "Products", "Id", "Id")
        modGlobal.AdoNetConnection = TestDatabase.Open(Cs)
        modGlobal.dsMldb = New MldbDataSet
        modGlobal.dsMldb.Initialise(modGlobal.AdoNetConnection)

        Using Main As New frmMain
            Main.Show()
            ' InitMainTable is private, so it is reached by reflection.
            GetType(frmMain).GetMethod("InitMainTable", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, Nothing)
            ' Tab texts are Table / Column, in mldbColumns order.
            Assert.Equal({"Products / Name", "Products / Id"}, Main.Tabber.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
            ' The grid has the original text, the key, then one column per language.
            Assert.Equal({"OriginalText", "KeyValue", "German"}, Main.dgvTexts.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray())
            Assert.Equal("Apple", Main.dgvTexts(0, 0).Value)

            ' Edits the German cell of the first row and ends the edit; no other save is called.
            Main.dgvTexts.CurrentCell = Main.dgvTexts(2, 0)
            Main.dgvTexts.BeginEdit(True)
            Main.dgvTexts.EditingControl.Text = "Apfel"
            Main.dgvTexts.EndEdit()
        End Using
        ' The query runs after the form is disposed and finds the text under column 7 and key 3.
        Assert.Equal("Apfel", TestDatabase.Sql(Cs, "SELECT LanguageText FROM mldbTexts WHERE LanguageId = ? AND ColumnId = ? AND KeyId = ?", 1031, 7, 3))
    End Sub

    ' Clearing the old pages must load no page of the old database, whose ColumnIds the new one
    ' does not have.
    <Fact>
    Public Sub ReloadFromTheSecondTabShowsTheOtherDatabasesTabs()
        Dim Datasets As New List(Of String)
        ' The first database registers columns 2 and 3; the second registers only column 1, an id
        ' the first lacks.
        For Each Columns As String In {"(2, 'Products', 'Name', 'Id'), (3, 'Products', 'Descr', 'Id')", "(1, 'Colors', 'Name', 'Id')"}
            Dim Cs As String = TestDatabase.Create
            TestDatabase.Sql(Cs, "CREATE TABLE Products (Id INTEGER PRIMARY KEY, Name NVARCHAR(50), Descr NVARCHAR(50));
                CREATE TABLE Colors (Id INTEGER PRIMARY KEY, Name NVARCHAR(50));
                INSERT INTO Products VALUES (1, 'Chair', 'A chair'); INSERT INTO Colors VALUES (1, 'Red');
                INSERT INTO mldbColumns VALUES " & Columns)
            Datasets.Add(Cs)
        Next

        Using Main As New frmMain
            Main.Show()
            ' Loads first, second, then first again, each from the last tab of the one before.
            For Each Cs As String In {Datasets(0), Datasets(1), Datasets(0)}
                modGlobal.AdoNetConnection = TestDatabase.Open(Cs)
                modGlobal.dsMldb = New MldbDataSet
                modGlobal.dsMldb.Initialise(modGlobal.AdoNetConnection)
                GetType(frmMain).GetMethod("InitMainTable", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, Nothing)
                ' After each reload, the tabs match exactly the current dataset's columns.
                Assert.Equal(modGlobal.dsMldb.mldbColumns.Cast(Of MldbDataSet.mldbColumnsRow).Select(Function(c) c.TableName & " / " & c.TextColumn), Main.Tabber.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
                ' Selecting the last tab means the next reload starts from a tab other than the
                ' first.
                Main.Tabber.SelectedIndex = Main.Tabber.TabCount - 1
            Next
            ' Back on the first database the last tab is Products / Descr, whose first row text is
            ' A chair.
            Assert.Equal("A chair", Main.dgvTexts(0, 0).Value)
        End Using
    End Sub

End Class
