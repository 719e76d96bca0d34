Imports MLDB

''' <summary>
''' Tests MldbDataSet's loading, text and attribute saving, and adding of rows against a real
''' database file.
''' </summary>
Public Class MldbDataSetTests

    ''' <summary>
    ''' A new database for each test, since xUnit makes a new instance per test.
    ''' </summary>
    Private ReadOnly Cs As String = TestDatabase.Create

    ' A dataset on the file, as frmConnect makes it; the program's code reads it through dsMldb.
    Private Function Load() As MldbDataSet
        Dim ds As New MldbDataSet
        ' Each call opens a new connection, so a second Load reads back what the file holds.
        modGlobal.AdoNetConnection = TestDatabase.Open(Cs)
        ds.Initialise(modGlobal.AdoNetConnection)
        modGlobal.dsMldb = ds
        Return ds
    End Function

    <Fact>
    Public Sub InitialiseLoadsAllFourTables()
        TestDatabase.Sql(Cs, "INSERT INTO mldbLanguages VALUES (?, ?)", 1031, "German")
        TestDatabase.Sql(Cs, "INSERT INTO mldbColumns VALUES (?, ?, ?, ?)", 7, "Products", "Name", "Id")
        TestDatabase.Sql(Cs, "INSERT INTO mldbTexts VALUES (?, ?, ?, ?)", 1031, 7, 3, "Apfel")
        ' The attribute's integer value sits in the third column, separate from its string value.
        TestDatabase.Sql(Cs, "INSERT INTO mldbAttributes VALUES (?, ?, ?)", "OriginalLanguage", "English", 1033)
        Dim ds As MldbDataSet = Load()
        Assert.Equal("German", ds.mldbLanguages.FindByLanguageId(1031).LanguageName)
        Assert.Equal("Products", ds.mldbColumns.FindByColumnId(7).TableName)
        Assert.Equal("Apfel", ds.mldbTexts.FindByLanguageIdColumnIdKeyId(1031, 7, 3).LanguageText)
        ' The integer attribute comes from 1033, not from the string English.
        Assert.Equal(1033, ds.GetIntegerAttribute("OriginalLanguage"))
    End Sub

    <Fact>
    Public Sub SaveTextInsertsUpdatesAndDeletesInTheFile()
        Dim ds As MldbDataSet = Load()
        Dim lang As MldbDataSet.mldbLanguagesRow = Nothing
        Dim col As MldbDataSet.mldbColumnsRow = Nothing
        ' AddLanguage and AddColumn return the row through the last argument.
        ds.AddLanguage(1031, "German", False, lang)
        ds.AddColumn("Products", "Name", "Id", col)
        Const Query As String = "SELECT LanguageText FROM mldbTexts WHERE LanguageId = ? AND ColumnId = ? AND KeyId = ?"

        ds.SaveText(lang, col, 3, "Apfel")
        Assert.Equal("Apfel", TestDatabase.Sql(Cs, Query, 1031, col.ColumnId, 3))
        ds.SaveText(lang, col, 3, "Birne")
        Assert.Equal("Birne", TestDatabase.Sql(Cs, Query, 1031, col.ColumnId, 3))
        ' An empty text removes the row instead of storing an empty string.
        ds.SaveText(lang, col, 3, "")
        Assert.Equal(0L, TestDatabase.Sql(Cs, "SELECT Count(*) FROM mldbTexts"))
    End Sub

    <Fact>
    Public Sub AttributesRoundTripThroughTheFile()
        Dim ds As MldbDataSet = Load()
        ds.SetStringAttribute("Owner", "Ann")
        ds.SetIntegerAttribute("Count", 5)
        ds.SetBooleanAttribute("Flag", True)
        ' Setting Count again overwrites 5 with 6.
        ds.SetIntegerAttribute("Count", 6)

        ' Reloading from the file shows the values were written there, not only kept in memory.
        ds = Load()
        Assert.Equal("Ann", ds.GetStringAttribute("Owner"))
        Assert.Equal(6, ds.GetIntegerAttribute("Count"))
        Assert.True(ds.GetBooleanAttribute("Flag"))
    End Sub

    <Fact>
    Public Sub MissingAttributesGiveTheDefaultAndNullOnesTheEmptyValue()
        ' A stored attribute with both values NULL.
        TestDatabase.Sql(Cs, "INSERT INTO mldbAttributes VALUES (?, NULL, NULL)", "Empty")
        Dim ds As MldbDataSet = Load()
        ' A missing name gives the default passed in.
        Assert.Equal("none", ds.GetStringAttribute("Missing", "none"))
        Assert.Equal(-1, ds.GetIntegerAttribute("Missing", -1))
        Assert.True(ds.GetBooleanAttribute("Missing", True))
        ' A NULL value gives an empty string, 0 or False, not the default.
        Assert.Equal("", ds.GetStringAttribute("Empty", "none"))
        Assert.Equal(0, ds.GetIntegerAttribute("Empty", -1))
        Assert.False(ds.GetBooleanAttribute("Empty", True))
    End Sub

    <Fact>
    Public Sub AddLanguageTwiceReturnsFalseAndTheExistingRow()
        Dim ds As MldbDataSet = Load()
        Dim first As MldbDataSet.mldbLanguagesRow = Nothing
        Dim second As MldbDataSet.mldbLanguagesRow = Nothing
        Assert.True(ds.AddLanguage(1031, "German", False, first))
        ' A second add with the same id returns False and the first row.
        Assert.False(ds.AddLanguage(1031, "Deutsch", False, second))
        Assert.Same(first, second)
        ' The file still holds one language row.
        Assert.Equal(1L, TestDatabase.Sql(Cs, "SELECT Count(*) FROM mldbLanguages"))
    End Sub

    <Fact>
    Public Sub AddColumnReturnsTheColumnIdTheDatabaseGave()
        ' With ColumnId 41 already used, the database gives the new column 42.
        TestDatabase.Sql(Cs, "INSERT INTO mldbColumns VALUES (?, ?, ?, ?)", 41, "Old", "Name", "Id")
        Dim ds As MldbDataSet = Load()
        Dim col As MldbDataSet.mldbColumnsRow = Nothing
        Assert.True(ds.AddColumn("Products", "Name", "Id", col))
        Assert.Equal(42, col.ColumnId)
        Assert.Equal("Products", TestDatabase.Sql(Cs, "SELECT TableName FROM mldbColumns WHERE ColumnId = ?", 42))
        ' Adding the same table, column and key again returns False.
        Assert.False(ds.AddColumn("Products", "Name", "Id", col))
    End Sub

End Class
