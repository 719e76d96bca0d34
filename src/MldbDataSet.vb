' Loads four tables of this typed DataSet through table adapters that share one OleDb connection,
' then gives the GUI helpers that read and write named attributes, per-language texts, languages
' and columns. Every change is written back at once through the matching adapter's Update, one row
' at a time. Initialise must run before any other member, since the adapters are created there.
' Attribute setters all go through SaveAttribute, which stores a text form and a numeric form,
' while each getter reads only one of them.
Imports System.Data.OleDb
Imports MLDB.MldbDataSetTableAdapters

Partial Class MldbDataSet

    ' ------------------------
    ' Interface with ADO world
    ' ------------------------

    Dim mConnection As OleDbConnection

    ''' <summary>
    ''' One adapter per table, each bound to the shared connection so that Fill and Update reach the
    ''' same database.
    ''' </summary>
    Dim mAdapterLanguages As mldbLanguagesTableAdapter
    Dim mAdapterColumns As mldbColumnsTableAdapter
    Dim mAdapterTexts As mldbTextsTableAdapter
    Dim mAdapterAttributes As mldbAttributesTableAdapter

    ''' <summary>
    ''' The connection is set on all four adapters before any Fill, because Fill needs it. An
    ''' exception from a Fill leaves the later tables empty.
    ''' </summary>
    Sub Initialise (ByVal cn as OleDbConnection)

        mConnection = cn
        mAdapterLanguages = new mldbLanguagesTableAdapter
        mAdapterColumns = new mldbColumnsTableAdapter
        mAdapterTexts = new mldbTextsTableAdapter
        mAdapterAttributes = new mldbAttributesTableAdapter

        mAdapterLanguages.Connection = mConnection
        mAdapterColumns.Connection = mConnection
        mAdapterTexts.Connection = mConnection
        mAdapterAttributes.Connection = mConnection

        mAdapterLanguages.Fill (mldbLanguages)
        mAdapterColumns.Fill (mldbColumns)
        mAdapterTexts.Fill (mldbTexts)
        mAdapterAttributes.Fill (mldbAttributes)

    End Sub

    ' ---------------------
    ' Interface to/from GUI
    ' ---------------------

    ' Retrieve a global attribute identified by Name.
    Function GetBooleanAttribute (ByVal Name As String, Optional ByVal DefaultValue as Boolean = False) As Boolean

        ' A missing row returns DefaultValue, but a NULL NumValue returns False whatever the
        ' default is. Any nonzero number counts as True, so a stored 2 reads as True.
        Dim Attr As mldbAttributesRow = mldbAttributes.FindByName (Name)
        If Attr Is Nothing Then
            GetBooleanAttribute = DefaultValue
            Log ("Attribute {0} not present.", Name)
        ElseIf Attr.IsNumValueNull then
            GetBooleanAttribute = False
            Log ("Attribute {0} is NULL.", Name)
        Else
            GetBooleanAttribute = Attr.NumValue <> 0
            Log ("Attribute {0} = {1}", Name, GetBooleanAttribute)
        End If

    End Function

    ''' <summary>
    ''' Uses the same three cases as GetBooleanAttribute, so a NULL NumValue gives 0, not
    ''' DefaultValue.
    ''' </summary>
    Function GetIntegerAttribute (ByVal Name As String, Optional ByVal DefaultValue as Integer = 0) As Integer

        Dim Attr As mldbAttributesRow = mldbAttributes.FindByName (Name)
        If Attr Is Nothing Then
            GetIntegerAttribute = DefaultValue
            Log ("Attribute {0} not present.", Name)
        ElseIf Attr.IsNumValueNull then
            GetIntegerAttribute = 0
            Log ("Attribute {0} is NULL.", Name)
        Else
            GetIntegerAttribute = Attr.NumValue
            Log ("Attribute {0} = {1}", Name, GetIntegerAttribute)
        End If

    End Function

    ''' <summary>
    ''' Reads only TextValue, so a value saved by SetIntegerAttribute(…, 42) reads back here as
    ''' "42".
    ''' </summary>
    Function GetStringAttribute (ByVal Name As String, Optional ByVal DefaultValue as String = "") As String

        Dim Attr As mldbAttributesRow = mldbAttributes.FindByName (Name)
        If Attr Is Nothing Then
            GetStringAttribute = DefaultValue
            Log ("Attribute {0} not present.", Name)
        ElseIf Attr.IsTextValueNull then
            GetStringAttribute = ""
            Log ("Attribute {0} is NULL.", Name)
        Else
            GetStringAttribute = Attr.TextValue
            Log ("Attribute {0} = {1}", Name, GetStringAttribute)
        End If

    End Function

    ' Store a attribute value in the attribute table
    Sub SaveAttribute (ByVal Name As String, ByVal TextVal As String, ByVal NumVal As Integer)

        ' Works as an upsert: an existing row is changed in place, otherwise a new row is added.
        ' Update then writes just that row.
        Dim NewRow As mldbAttributesRow = mldbAttributes.FindByName (Name)
        If NewRow Is Nothing Then
            NewRow = mldbAttributes.AddmldbAttributesRow (Name, TextVal, NumVal)
        Else
            NewRow.TextValue = TextVal
            NewRow.NumValue = NumVal
        End If
        mAdapterAttributes.Update (NewRow)

    End Sub

    Sub SetBooleanAttribute (Name as String, NewValue As Boolean)
        ' Stores both forms, so True becomes "True" with 1 and False becomes "False" with 0. Both
        ' getters can then read it.
        SaveAttribute (Name, IIf (NewValue, "True", "False"), IIf (NewValue, 1, 0))
    End Sub

    Sub SetIntegerAttribute (Name as String, NewValue As Integer)
        ' The value 42 is stored as "42" and 42, so GetIntegerAttribute and GetStringAttribute
        ' agree.
        SaveAttribute (Name, NewValue.ToString, NewValue)
    End Sub

    Sub SetStringAttribute (Name as String, NewValue As String)
        ' The numeric part is always 0, so GetBooleanAttribute and GetIntegerAttribute read a
        ' string attribute as False or 0.
        SaveAttribute (Name, NewValue, 0)
    End Sub


    ' Find the Language attached to this column. Returns Nothing if not present.
    Function LanguagesRowForColumnInGrid (ColumnInGrid As Integer) As mldbLanguagesRow

        ' Does a linear scan in table order. If several languages share a ColumnInGrid, the first
        ' one wins.
        For Each Row As mldbLanguagesRow In mldbLanguages
            If Row.ColumnInGrid = ColumnInGrid Then
                LanguagesRowForColumnInGrid = Row
                Exit Function
            End If
        Next
        LanguagesRowForColumnInGrid = Nothing

    End Function

    ' Save Newtext in the mldbTexts table
    Sub SaveText (LRow As mldbLanguagesRow, CRow As mldbColumnsRow, KeyID As Integer, NewText As String)

        ' The lookup uses the composite key of language, column and KeyID. An empty text means "no
        ' text", so an existing row is deleted instead of blanked.
        Dim Row As mldbTextsRow = mldbTexts.FindByLanguageIdColumnIdKeyId (LRow.LanguageId, CRow.ColumnId, KeyID)
        If Row Is Nothing Then
            ' An empty text means no row, so none is added for it.
            If NewText.Length = 0 Then Exit Sub
            Row = dsMldb.mldbTexts.AddmldbTextsRow (LRow, CRow, KeyID, NewText)
        Else
            If NewText.Length = 0 Then
                Row.Delete
            Else
                Row.LanguageText = NewText
            End If
        End If
        ' For a deleted row, Update sends the delete to the database.
        mAdapterTexts.Update (Row)

    End Sub

    ' Add a new language to the list
    Function AddLanguage (ByVal LanguageID As Integer, ByVal LanguageName As String, ByVal ShowMessage As Boolean, ByRef LangRow As mldbLanguagesRow) As Boolean

        ' Returns True only when a row was newly added. LangRow is set in both cases, so the
        ' caller always gets the row.
        AddLanguage = False
        LangRow = mldbLanguages.FindByLanguageId (LanguageID)
        If Not LangRow Is Nothing Then
            If ShowMessage Then MessageBox.Show (ml_string(176, "This language is already present"), ml_string(5, "Multi-Language Database"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            LangRow = mldbLanguages.AddmldbLanguagesRow (LanguageID, LanguageName)
            mAdapterLanguages.Update (LangRow)
            AddLanguage = true
        End If

    End Function


    ' Add a new column to the list
    Function AddColumn (ByVal TableName As String, ByVal TextColumn As String, ByVal KeyColumn As String, ByRef ColumnRow As mldbColumnsRow) As Boolean

        AddColumn = False

        ' Single quotes are doubled for the DataTable filter syntax, so O'Brien becomes 'O''Brien'
        ' and still matches.
        Dim SearchText As String = String.Format("TableName = '{0}' AND TextColumn = '{1}' AND KeyColumn = '{2}'", Replace(TableName, "'", "''"), Replace(TextColumn, "'", "''"), Replace(KeyColumn, "'", "''"))
        Dim Rows() As DataRow = mldbColumns.Select (SearchText)
        If Rows.Length > 0 Then
            ' An existing match is returned and the result stays False.
            ColumnRow = Rows(0)
        Else
            ColumnRow = mldbColumns.AddmldbColumnsRow (TableName, TextColumn, KeyColumn)
            mAdapterColumns.Update (ColumnRow)
            AddColumn = True
            ' After the insert, the ColumnId the database stored is read back. The positional ?
            ' placeholders mean the three parameters must be added in this order.
            Dim cm As New OleDbCommand ("SELECT ColumnId FROM mldbColumns WHERE TableName = ? AND TextColumn = ? AND KeyColumn = ?", AdoNetConnection)
            ' A value of Nothing is sent as an empty string.
            cm.Parameters.AddWithValue ("TableName", If(TableName, String.Empty))
            cm.Parameters.AddWithValue ("TextColumn", If(TextColumn, String.Empty))
            cm.Parameters.AddWithValue ("KeyColumn", If(KeyColumn, String.Empty))
            ColumnRow.ColumnId = CInt (cm.ExecuteScalar)
            ' AcceptChanges marks the new ColumnId as unchanged, so a later Update does not write
            ' the row again.
            ColumnRow.AcceptChanges
            cm.Connection = Nothing
            cm.Dispose
        End If

    End Function

End Class
