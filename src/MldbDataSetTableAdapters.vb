Imports System.Data.OleDb

' The table adapters of MldbDataSet, beside the generated MldbDataSet.Designer.vb: each fills its table
' and writes rows through an OleDbDataAdapter whose commands take ? parameters in order.
Namespace MldbDataSetTableAdapters

    ''' <summary>
    ''' Base of the four table adapters. Each subclass constructor fills the four commands of
    ''' Adapter with NewCommand. Connection must then be assigned before Fill or Update, because
    ''' NewCommand gives the commands no connection.
    ''' </summary>
    Public MustInherit Class mldbTableAdapter

        Protected ReadOnly Adapter As New OleDbDataAdapter
        Private mConnection As OleDbConnection

        Friend Property Connection As OleDbConnection
            Get
                Return mConnection
            End Get
            Set(ByVal value As OleDbConnection)
                mConnection = value
                ' The loop visits all four commands, so every subclass has to set Select, Insert,
                ' Update and Delete before Connection is assigned. The loop variable casts each
                ' Object element back to OleDbCommand.
                For Each cmd As OleDbCommand In New Object() {Adapter.SelectCommand, Adapter.InsertCommand, Adapter.UpdateCommand, Adapter.DeleteCommand}
                    cmd.Connection = value
                Next
            End Set
        End Property

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            ' Clearing first makes the table hold exactly the rows read now, rather than merging
            ' them into the old rows. Pending changes are discarded. The result is the number of
            ' rows added.
            dataTable.Clear()
            Return Adapter.Fill(dataTable)
        End Function

        ' Writes just this row: an INSERT, UPDATE or DELETE as its state asks.
        Public Function Update(ByVal dataRow As DataRow) As Integer
            ' The one-element array keeps the write to this row alone. On success the adapter
            ' accepts the row's changes, so calling Update again on an unchanged row sends
            ' nothing.
            Return Adapter.Update(New DataRow() {dataRow})
        End Function

        ' Each parameter takes the value of the column it names; Original_X takes X as it was read.
        Protected Shared Function NewCommand(ByVal Sql As String, ByVal ParamArray Columns() As String) As OleDbCommand
            ' OleDb binds ? placeholders by position, not by name. Columns must therefore list the
            ' columns in the order their ? appear in Sql.
            NewCommand = New OleDbCommand(Sql)
            For Each col As String In Columns
                Dim p As System.Data.Common.DbParameter = NewCommand.CreateParameter
                p.ParameterName = col
                ' "Original_LanguageId" gives SourceColumn "LanguageId" and, through the next
                ' line, the Original version. A WHERE clause then finds the row by the key it had
                ' when read, even after the key was edited. A name without the prefix binds the
                ' current value.
                p.SourceColumn = Replace(col, "Original_", "")
                If p.SourceColumn <> col Then p.SourceVersion = DataRowVersion.Original
                NewCommand.Parameters.Add(p)
            Next
        End Function

    End Class

    Partial Public Class mldbLanguagesTableAdapter
        Inherits mldbTableAdapter

        Public Sub New()
            Adapter.SelectCommand = NewCommand("SELECT LanguageId, LanguageName FROM mldbLanguages")
            ' LanguageId is bound before LanguageName, matching the two ? in VALUES.
            Adapter.InsertCommand = NewCommand("INSERT INTO mldbLanguages (LanguageId, LanguageName) VALUES (?, ?)", "LanguageId", "LanguageName")
            ' The SET value comes first, then the key, as the ? order requires. LanguageId itself
            ' is not in SET.
            Adapter.UpdateCommand = NewCommand("UPDATE mldbLanguages SET LanguageName = ? WHERE LanguageId = ?", "LanguageName", "Original_LanguageId")
            Adapter.DeleteCommand = NewCommand("DELETE FROM mldbLanguages WHERE LanguageId = ?", "Original_LanguageId")
        End Sub

    End Class

    ' The database gives ColumnId; MldbDataSet.AddColumn reads it back.
    Partial Public Class mldbColumnsTableAdapter
        Inherits mldbTableAdapter

        Public Sub New()
            Adapter.SelectCommand = NewCommand("SELECT ColumnId, TableName, TextColumn, KeyColumn FROM mldbColumns")
            Adapter.InsertCommand = NewCommand("INSERT INTO mldbColumns (TableName, TextColumn, KeyColumn) VALUES (?, ?, ?)", "TableName", "TextColumn", "KeyColumn")
            ' The row is found by its original ColumnId, while the three other columns can all be
            ' rewritten.
            Adapter.UpdateCommand = NewCommand("UPDATE mldbColumns SET TableName = ?, TextColumn = ?, KeyColumn = ? WHERE ColumnId = ?", "TableName", "TextColumn", "KeyColumn", "Original_ColumnId")
            Adapter.DeleteCommand = NewCommand("DELETE FROM mldbColumns WHERE ColumnId = ?", "Original_ColumnId")
        End Sub

    End Class

    Partial Public Class mldbTextsTableAdapter
        Inherits mldbTableAdapter

        Public Sub New()
            Adapter.SelectCommand = NewCommand("SELECT LanguageId, ColumnId, KeyId, LanguageText FROM mldbTexts")
            Adapter.InsertCommand = NewCommand("INSERT INTO mldbTexts (LanguageId, ColumnId, KeyId, LanguageText) VALUES (?, ?, ?, ?)", "LanguageId", "ColumnId", "KeyId", "LanguageText")
            ' Only LanguageText changes. The row is found by its three-part key of language,
            ' column and key, all taken as they were read.
            Adapter.UpdateCommand = NewCommand("UPDATE mldbTexts SET LanguageText = ? WHERE LanguageId = ? AND ColumnId = ? AND KeyId = ?", "LanguageText", "Original_LanguageId", "Original_ColumnId", "Original_KeyId")
            Adapter.DeleteCommand = NewCommand("DELETE FROM mldbTexts WHERE LanguageId = ? AND ColumnId = ? AND KeyId = ?", "Original_LanguageId", "Original_ColumnId", "Original_KeyId")
        End Sub

    End Class

    Partial Public Class mldbAttributesTableAdapter
        Inherits mldbTableAdapter

        Public Sub New()
            Adapter.SelectCommand = NewCommand("SELECT Name, TextValue, NumValue FROM mldbAttributes")
            Adapter.InsertCommand = NewCommand("INSERT INTO mldbAttributes (Name, TextValue, NumValue) VALUES (?, ?, ?)", "Name", "TextValue", "NumValue")
            ' The two values come before the key, as the ? order requires. Name is not in SET, so
            ' a changed Name is not written by UPDATE.
            Adapter.UpdateCommand = NewCommand("UPDATE mldbAttributes SET TextValue = ?, NumValue = ? WHERE Name = ?", "TextValue", "NumValue", "Original_Name")
            Adapter.DeleteCommand = NewCommand("DELETE FROM mldbAttributes WHERE Name = ?", "Original_Name")
        End Sub

    End Class

End Namespace
