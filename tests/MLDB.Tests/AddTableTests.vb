Imports System.Reflection
Imports MLDB

Public Class AddTableTests

    ''' <summary>
    ''' xUnit creates a new instance for each test and each theory row, so each one gets its own
    ''' fresh database file.
    ''' </summary>
    Private ReadOnly Cs As String = TestDatabase.Create

    ' The wizard on the file, the globals as frmConnect leaves them, its table step read.
    Private Function Wizard() As frmAddTable
        modGlobal.AdoNetConnection = TestDatabase.Open(Cs)
        modGlobal.AdoConnection = New ADODB.Connection
        modGlobal.AdoConnection.Open(Cs)
        modGlobal.dsMldb = New MldbDataSet
        modGlobal.dsMldb.Initialise(modGlobal.AdoNetConnection)
        Wizard = New frmAddTable
        ' Runs the private step that fills ListOfTables, which Table then searches.
        Member("InitListOfTables").Invoke(Wizard, Nothing)
    End Function

    Private Shared Function Member(ByVal Name As String) As Object
        ' Returns Object so that the callers' Invoke, GetValue and SetValue bind late to whichever
        ' member kind comes back. The (0) throws IndexOutOfRangeException when no non-public
        ' instance member has that name.
        Return GetType(frmAddTable).GetMember(Name, BindingFlags.NonPublic Or BindingFlags.Instance)(0)
    End Function

    Private Shared Function Table(ByVal f As frmAddTable, ByVal Name As String) As clsTableListItem
        ' Find gives Nothing for an unknown table name, so the caller's first property access
        ' would throw NullReferenceException.
        Return CType(Member("ListOfTables").GetValue(f), List(Of clsTableListItem)).Find(Function(t) t.TableName = Name)
    End Function

    <Theory>
    <InlineData("NoKey", "", "", False)>
    <InlineData("OneInteger", "Id", "adInteger", True)>
    <InlineData("TwoColumns", "(Multiple)", "", False)>
    <InlineData("TextKey", "Code", "adVarWChar", False)>
    Public Sub OnlyASingleIntegerKeyMakesATableSelectable(ByVal Name As String, ByVal Key As String, ByVal KeyType As String, ByVal Selectable As Boolean)
        ' One table per case: no key, a single INTEGER key, a two-column key, and a single text
        ' key.
        TestDatabase.Sql(Cs, "CREATE TABLE NoKey (Txt NVARCHAR(50));
            CREATE TABLE OneInteger (Id INTEGER PRIMARY KEY, Txt NVARCHAR(50));
            CREATE TABLE TwoColumns (A INTEGER, B INTEGER, Txt NVARCHAR(50), PRIMARY KEY (A, B));
            CREATE TABLE TextKey (Code NVARCHAR(3) PRIMARY KEY, Txt NVARCHAR(50))")
        Using f As frmAddTable = Wizard()
            Dim item As clsTableListItem = Table(f, Name)
            Assert.Equal(Key, item.PrimaryKey)
            Assert.Equal(KeyType, item.KeyType)
            ' Only OneInteger is selectable. TextKey fails on its key type, and TwoColumns reports
            ' its key as (Multiple) with no type.
            Assert.Equal(Selectable, item.CanBeSelected)
        End Using
    End Sub

    <Fact>
    Public Sub StartStoresTheColumnTextsAsOriginalLanguageTexts()
        ' Three rows, one of them with a NULL Name; the progress bar below is expected to reach 3,
        ' so that row is counted too.
        TestDatabase.Sql(Cs, "CREATE TABLE Products (Id INTEGER PRIMARY KEY, Name NVARCHAR(50));
            INSERT INTO Products VALUES (1, 'Apple'), (2, 'Pear'), (3, NULL);
            INSERT INTO mldbLanguages VALUES (1033, 'English');
            INSERT INTO mldbAttributes VALUES ('OriginalLanguage', '1033', 1033)")
        Using f As frmAddTable = Wizard()
            ' What choosing the table and then its Name column sets.
            Dim item As clsTableListItem = Table(f, "Products")
            Member("SelectedTable").SetValue(f, item.Table)
            Member("KeyColumn").SetValue(f, item.PrimaryKey)
            Member("SelectedColumn").SetValue(f, "Name")
            ' The test requires the column entry to be added, returning True, before the copy
            ' starts.
            Assert.True(Member("AddEntryToMldbColumns").Invoke(f, Nothing))
            ' The handler is private, so it is invoked by reflection with the usual sender and
            ' EventArgs pair, passing Nothing as sender.
            Member("btStart_Click").Invoke(f, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal(3, f.pbCopying.Value)
        End Using
        ' Checks a single copied text: key 2 of Products.Name, keyed by Id, is stored as "Pear"
        ' under the original language 1033.
        Assert.Equal("Pear", TestDatabase.Sql(Cs, "SELECT t.LanguageText FROM mldbTexts t JOIN mldbColumns c ON c.ColumnId = t.ColumnId
            WHERE c.TableName = 'Products' AND c.TextColumn = 'Name' AND c.KeyColumn = 'Id' AND t.LanguageId = 1033 AND t.KeyId = 2"))
    End Sub

End Class
