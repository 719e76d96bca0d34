Imports Mono.Data.Sqlite

' A new SQLite file holding the four mldb tables, empty, as Create Tables makes them.
Friend Module TestDatabase

    ' Returns the Jet connection string of the new file.
    Function Create() As String
        Dim file As String = IO.Path.GetTempFileName
        Dim cs As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file
        Sql(cs, "CREATE TABLE mldbAttributes (Name NVARCHAR(50), TextValue NVARCHAR(50), NumValue INTEGER);
            CREATE TABLE mldbColumns (ColumnId INTEGER PRIMARY KEY AUTOINCREMENT, TableName NVARCHAR(50), TextColumn NVARCHAR(50), KeyColumn NVARCHAR(50));
            CREATE TABLE mldbLanguages (LanguageId INTEGER, LanguageName NVARCHAR(50), PRIMARY KEY (LanguageId));
            CREATE TABLE mldbTexts (LanguageId INTEGER, ColumnId INTEGER, KeyId INTEGER, LanguageText TEXT,
                FOREIGN KEY (LanguageId) REFERENCES mldbLanguages (LanguageId), FOREIGN KEY (ColumnId) REFERENCES mldbColumns (ColumnId))")
        Return cs
    End Function

    ' Runs SQL on the file behind a Jet connection string, ? parameters taking Values in order;
    ' returns the first value of the first row.
    Function Sql(ByVal ConnectString As String, ByVal Text As String, ByVal ParamArray Values() As Object) As Object
        Using cn As New SqliteConnection("Data Source=" & ConnectString.Split("=").Last), cmd As New SqliteCommand(Text, cn)
            cn.Open()
            For Each v As Object In Values
                cmd.Parameters.AddWithValue(Nothing, v)
            Next
            Return cmd.ExecuteScalar
        End Using
    End Function

    ' Answers the message box on screen with the next of Answers and keeps its text in Messages.
    Sub AnswerMessageBox(ByVal Answers As Queue(Of DialogResult), ByVal Messages As List(Of String))
        For Each frm As Form In Application.OpenForms
            If frm.GetType.Name = "MessageBoxForm" AndAlso frm.DialogResult = DialogResult.None Then
                Messages.Add(frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm))
                frm.DialogResult = Answers.Dequeue
                Exit For
            End If
        Next
    End Sub

    ' An open OleDbConnection of the program's own stand-in (System.Data's type has the same name).
    Function Open(ByVal ConnectString As String) As Object
        Open = Activator.CreateInstance(GetType(MLDB.MldbDataSet).Assembly.GetType("System.Data.OleDb.OleDbConnection"), ConnectString)
        Open.Open()
    End Function

End Module
