Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Drives frmConnect's private steps by reflection rather than through its buttons, so each test
''' can check one step's result on its own.
''' </summary>
Public Class ConnectTests
    ' HOME (and so Mono's registry) is a temp folder: MLDB.runsettings.
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>
    ''' Invokes a parameterless method by name and hands back its result boxed; a misspelt name
    ''' makes GetMethod return Nothing, and the Invoke call then fails.
    ''' </summary>
    Private Shared Function Run(ByVal frm As MLDB.frmConnect, ByVal name As String) As Object
        Return GetType(MLDB.frmConnect).GetMethod(name, Flags).Invoke(frm, Nothing)
    End Function

    Private Shared Function AllTables(ByVal frm As MLDB.frmConnect) As Boolean
        ' Reads the form's flag for whether the mldb tables were all found; the Object converts to
        ' Boolean only because late binding is allowed here.
        Return GetType(MLDB.frmConnect).GetField("boolAllTables", Flags).GetValue(frm)
    End Function

    <Fact>
    Public Sub NextFindsNoMldbTablesInANewFileAndCreateTablesMakesThem()
        ' GetTempFileName creates an empty file, so OpenDb opens an existing file that holds none
        ' of the mldb tables.
        Dim cs As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.GetTempFileName
        Using frm As New MLDB.frmConnect
            frm.txtConnectString.Text = cs
            Assert.True(Run(frm, "OpenDb"))
            ' A new file has no mldb tables, so the flag starts False.
            Assert.False(AllTables(frm))
            ' InitStepTables runs before CreateMldbTables, as the form's own step order would run
            ' them; the flag turns True only after the tables exist.
            Run(frm, "InitStepTables")
            Run(frm, "CreateMldbTables")
            Assert.True(AllTables(frm))
        End Using
        ' The count runs after the form is disposed and must find all four table names, so the
        ' tables reached the file and not only the form.
        Assert.Equal(4L, TestDatabase.Sql(cs, "SELECT Count(*) FROM sqlite_master WHERE name IN ('mldbAttributes', 'mldbLanguages', 'mldbColumns', 'mldbTexts')"))
    End Sub

    ' A file that can't be opened is reported, and Next with the same string opens it once it is there.
    <Fact>
    Public Sub NextOnAMissingFileSaysSoAndOpensTheFileOnceItIsThere()
        Dim File As String = IO.Path.GetTempFileName
        ' Deleting the fresh temp file leaves a path that no file holds.
        IO.File.Delete(File)
        Dim Messages As New List(Of String)
        ' One OK answer for exactly one message box; Messages collects the text of each box
        ' answered.
        Dim Answers As New Queue(Of DialogResult)({DialogResult.OK})
        ' The timer ticks on the UI thread every 100 ms and answers the modal box that OpenDb
        ' shows on failure.
        Using frm As New MLDB.frmConnect, t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub() TestDatabase.AnswerMessageBox(Answers, Messages)
            t.Start()
            frm.txtConnectString.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & File
            Assert.False(Run(frm, "OpenDb"))
            ' An empty file now exists at that path, so the same connect string opens on the
            ' second try.
            IO.File.WriteAllBytes(File, {})
            Assert.True(Run(frm, "OpenDb"))
        End Using
        ' Exactly one message means the successful second OpenDb showed none.
        Assert.Equal({"Unable to open the database file"}, Messages)
    End Sub

    <Fact>
    Public Sub RecentListNumbersItsKeysAndMovesAReusedStringToTheNewest()
        ' Passing False means no error when the key is absent, so the list starts empty whatever
        ' earlier runs left.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Solritec\MLDB\Recent", False)
        Dim first As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=/tmp/first.db"
        Dim second As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=/tmp/second.db"
        Dim cn As FieldInfo = GetType(MLDB.frmConnect).GetField("mAdoNetCn", Flags)
        Using frm As New MLDB.frmConnect
            For Each s As String In {first, second, first}
                ' Puts a connection object built from the string into the form's field;
                ' AddToRecentList reads the string from it.
                cn.SetValue(frm, Activator.CreateInstance(cn.FieldType, s))
                Run(frm, "AddToRecentList")
            Next
        End Using
        Dim recent As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Solritec\MLDB\Recent")
        ' The sequence first, second, first gives two entries, not three: reusing first moves it
        ' to the newest number, Db00002, and second becomes Db00001.
        Assert.Equal(2, recent.SubKeyCount)
        Assert.Equal(second, recent.OpenSubKey("Db00001").GetValue("ConnectString"))
        Assert.Equal(first, recent.OpenSubKey("Db00002").GetValue("ConnectString"))
        ' The stored Name is the file part of the Data Source path.
        Assert.Equal("first.db", recent.OpenSubKey("Db00002").GetValue("Name"))
    End Sub
End Class
