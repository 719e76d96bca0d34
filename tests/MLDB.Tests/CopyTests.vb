Imports MLDB

' The program keeps its open database in modGlobal, and Mono's forms share one display: test classes
' must not run side by side.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests of the two copy wizards between the registered columns and mldbTexts, each on its own
''' database that the constructor builds.
''' </summary>
Public Class CopyTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own database file.
    ''' </summary>
    Private ReadOnly Cs As String = TestDatabase.Create
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' Results for the message boxes, dequeued in the order the boxes appear.
    ''' </summary>
    Private ReadOnly Answers As New Queue(Of DialogResult)

    ' Two registered columns in two tables, English the original language, German texts.
    Public Sub New()
        ' Edge cases the tests rely on: Products key 2 is NULL, German key 2 is whitespace only,
        ' and German key 7 has no Products row.
        TestDatabase.Sql(Cs, "CREATE TABLE Products (Id INTEGER PRIMARY KEY, Name NVARCHAR(50));
            INSERT INTO Products VALUES (1, 'Apple'), (2, NULL), (3, 'Plum');
            CREATE TABLE Colors (Id INTEGER PRIMARY KEY, Descr NVARCHAR(50));
            INSERT INTO Colors VALUES (1, 'Red');
            INSERT INTO mldbLanguages VALUES (1033, 'English'), (1031, 'German');
            INSERT INTO mldbAttributes VALUES ('OriginalLanguage', '1033', 1033);
            INSERT INTO mldbColumns VALUES (1, 'Products', 'Name', 'Id'), (2, 'Colors', 'Descr', 'Id');
            INSERT INTO mldbTexts VALUES (1031, 1, 1, 'Apfel'), (1031, 1, 2, '  '), (1031, 1, 7, 'Gone'), (1031, 2, 1, 'Rot')")
        ' The forms read the connection and dataset from modGlobal, so these are set before any
        ' form is made.
        modGlobal.AdoNetConnection = TestDatabase.Open(Cs)
        modGlobal.dsMldb = New MldbDataSet
        modGlobal.dsMldb.Initialise(modGlobal.AdoNetConnection)
    End Sub

    Private Shared Function Ctl(ByVal f As Form, ByVal Name As String) As Object
        ' Searches nested containers too; a name that matches nothing makes the (0) index throw.
        Return f.Controls.Find(Name, True)(0)
    End Function

    ' Runs a copy wizard as a user: ticks both columns, picks German, takes the Steps to the copy
    ' step, Start, Finish.
    Private Function RunWizard(ByVal f As Form, ByVal Show As Func(Of DialogResult), ByVal Steps As Action) As DialogResult
        ' An exception thrown inside the Shown handler would not reach the test, so it is kept,
        ' the form is closed so Show returns, and it is thrown again afterwards.
        Dim failure As Exception = Nothing
        AddHandler f.Shown, Sub()
                                              Try
                                                  ' Column 0 of each table row is the tick box.
                                                  For Each row As DataGridViewRow In Ctl(f, "dgTables").Rows
                                                      row.Cells(0).Value = True
                                                  Next
                                                  For Each row As DataGridViewRow In Ctl(f, "dgLanguages").Rows
                                                      ' Makes the German row current; DataBoundItem is
                                                      ' read late bound.
                                                      If row.DataBoundItem.LanguageId = 1031 Then Ctl(f, "dgLanguages").CurrentCell = row.Cells(0)
                                                  Next
                                                  Steps()
                                                  Ctl(f, "btStart").PerformClick()
                                                  Ctl(f, "btFinish").PerformClick()
                                              Catch ex As Exception
                                                  failure = ex
                                                  f.Close()
                                              End Try
                                          End Sub
        ' The timer answers message boxes while Show runs its modal loop.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub() TestDatabase.AnswerMessageBox(Answers, Messages)
            t.Start()
            RunWizard = Show()
        End Using
        ' Rethrows after the form is disposed, so a failed step still fails the test.
        If failure IsNot Nothing Then Throw failure
    End Function

    ' Runs Copy to Database to its end; its message is answered OK.
    Private Sub RunToDb(ByVal IgnoreEmpty As Boolean)
        ' One OK for the summary box that the copy shows at its end.
        Answers.Enqueue(DialogResult.OK)
        Using f As New frmToDb
            RunWizard(f, AddressOf f.ShowToDbDialog,
                Sub()
                    ' Two Next clicks reach the copy step; the tick box is set before RunWizard
                    ' clicks Start.
                    f.btNext.PerformClick()
                    f.btNext.PerformClick()
                    f.chkIgnoreEmptyStrings.Checked = IgnoreEmpty
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub FromDbCopiesTheTextsIntoTheChosenLanguageSkippingNull()
        ' Cancel answers the first box, which the assertions below show is the
        ' not-original-language warning, and OK answers the second.
        Answers.Enqueue(DialogResult.Cancel)
        Answers.Enqueue(DialogResult.OK)
        Using f As New frmFromDb
            Assert.Equal(DialogResult.OK, RunWizard(f, AddressOf f.ShowFromDbDialog,
                Sub()
                    f.btNext.PerformClick()
                    f.btNext.PerformClick()
                    ' After two Next clicks, Panel2 is in front with child index 0.
                    Assert.Equal(0, f.Controls.GetChildIndex(f.Panel2))
                    f.btNext.PerformClick()
                End Sub))
            Assert.Equal("Finished", f.spCopying.Text)
            Assert.Equal(4, f.spCopying.Value)
        End Using
        Assert.StartsWith("This is not the original language of the database.", Messages(0))
        Assert.Equal(2, Messages.Count)
        ' Ordered by ColumnId and KeyId: (1,1) Apfel becomes Apple; (1,2) keeps its blank because
        ' Products key 2 is NULL and is skipped; (1,3) Plum is added; (1,7) Gone stays since no
        ' row has key 7; (2,1) Rot becomes Red.
        Assert.Equal("Apple|  |Plum|Gone|Red", TestDatabase.Sql(Cs, "SELECT group_concat(LanguageText, '|') FROM
            (SELECT LanguageText FROM mldbTexts WHERE LanguageId = 1031 ORDER BY ColumnId, KeyId)"))
    End Sub

    ' A key in a text column of the first row goes to its tick box; with no columns registered
    ' the empty list takes keys too.
    <Fact>
    Public Sub FromDbKeyInTheTableListGoesToTheTickBox()
        ' Starts at -1 so the test fails if the first pass never records a column.
        Dim Column As Integer = -1
        ' First pass uses the fixture's dataset; second pass uses an empty dataset on a fresh
        ' database, where the grid has no rows.
        For Each Db As MldbDataSet In {modGlobal.dsMldb, Nothing}
            modGlobal.dsMldb = If(Db, New MldbDataSet)
            If Db Is Nothing Then modGlobal.dsMldb.Initialise(TestDatabase.Open(TestDatabase.Create))
            Using f As New frmFromDb
                AddHandler f.Shown, Sub()
                                        Try
                                            ' Column 2 of the first row is a text column; the key
                                            ' should move the current cell off it.
                                            If Db IsNot Nothing Then f.dgTables.CurrentCell = f.dgTables.Rows(0).Cells(2)
                                            ' OnKeyDown is protected, so it is invoked by
                                            ' reflection to send the A key without needing
                                            ' keyboard focus.
                                            GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.dgTables, {New KeyEventArgs(Keys.A)})
                                            If Db IsNot Nothing Then Column = f.dgTables.CurrentCell.ColumnIndex
                                        Finally
                                            ' Finally closes the form, so ShowFromDbDialog returns
                                            ' even when a step throws.
                                            f.Close()
                                        End Try
                                    End Sub
                f.ShowFromDbDialog()
            End Using
        Next
        ' Column 0 is the tick box the key moved to.
        Assert.Equal(0, Column)
    End Sub

    <Fact>
    Public Sub ToDbCancelReturnsCancel()
        Using f As New frmToDb
            ' Clicking Cancel as soon as the form shows must make the dialog return Cancel.
            AddHandler f.Shown, Sub() f.btCancel.PerformClick()
            Assert.Equal(DialogResult.Cancel, f.ShowToDbDialog())
        End Using
    End Sub

    ''' <summary>
    ''' True: the whitespace-only German text counts as empty, so 2 rows are updated and Products
    ''' key 2 stays NULL; False: 3 rows are updated and key 2 holds an empty string.
    ''' </summary>
    <Theory>
    <InlineData(True, "2 Records updated", "1 Empty strings ignored", Nothing)>
    <InlineData(False, "3 Records updated", "0 Empty strings ignored", "")>
    Public Sub ToDbWritesTheLanguageIntoTheColumnsByKey(ByVal IgnoreEmpty As Boolean, ByVal Updated As String, ByVal Ignored As String, ByVal EmptyText As String)
        RunToDb(IgnoreEmpty)
        ' The summary box has one line per count; key 7 is the one record not found in each case.
        Assert.Equal({Updated, "1 Records not found", Ignored}, Messages(0).Split({vbCrLf}, StringSplitOptions.None))
        Assert.Equal("Apfel", TestDatabase.Sql(Cs, "SELECT Name FROM Products WHERE Id = 1"))
        ' A Nothing EmptyText stands for an expected NULL.
        Assert.Equal(If(EmptyText, CObj(DBNull.Value)), TestDatabase.Sql(Cs, "SELECT Name FROM Products WHERE Id = 2"))
        Assert.Equal("Rot", TestDatabase.Sql(Cs, "SELECT Descr FROM Colors WHERE Id = 1"))
    End Sub

    ' The second run leaves key 1 as the first run wrote it and changes key 2 after it.
    <Fact>
    Public Sub ToDbRunAgainWritesATextChangedAfterAnUnchangedOne()
        ' Each pass saves a new German text for Products key 2 and then copies to the database;
        ' Messages(1) is the second run's summary.
        For Each Text As String In {"Banane", "Birne"}
            With modGlobal.dsMldb
                ' Writes through the in-memory dataset, as the main grid would.
                .SaveText(.mldbLanguages.FindByLanguageId(1031), .mldbColumns.FindByColumnId(1), 2, Text)
            End With
            RunToDb(True)
        Next
        Assert.Equal({"3 Records updated", "1 Records not found", "0 Empty strings ignored"}, Messages(1).Split({vbCrLf}, StringSplitOptions.None))
        Assert.Equal("Birne", TestDatabase.Sql(Cs, "SELECT Name FROM Products WHERE Id = 2"))
    End Sub

End Class
