' Runs a three-step wizard that connects to a database from an OLE DB connection string, checks
' that the four mldb tables exist (creating any missing ones on request), and records the
' database's original language. ShowConnectDialog is the entry point: with a given string it tries
' to pass every step without showing the form, otherwise it opens at the Connect step. SetStep
' brings a step's panel to the front and runs that step's setup. Next asks OkToGotoNextStep, which
' on the Connect step opens both a classic ADO connection (used through ADOX for the schema) and
' an OleDb connection (used to fill the dataset). The table flags set by CheckForMldbTables and
' CreateMldbTables drive the table grid and the buttons, and on OK the connections and dataset go
' back to the caller through ByRef parameters.
Imports Microsoft
Imports ADODB
Imports MlRuntime
Imports System.IO
Imports System.Data.OleDb

Friend Class frmConnect
    ''' <summary>
    ''' Decides which panel is in front and what Next and Back move to.
    ''' </summary>
    Private CurrentStep As enumSteps
    ''' <summary>
    ''' OleDb connection that fills mDataset and is handed to the caller on OK; OpenDb replaces it
    ''' whenever the connect string in the text box changes.
    ''' </summary>
    Private mAdoNetCn As OleDbConnection
    'Data object containing tables for mldb connection strings and languages
    Private mDataset As MldbDataSet
    ''' <summary>
    ''' Classic ADO connection used for ADOX schema work and table creation; ShowConnectDialog
    ''' clears this field before returning.
    ''' </summary>
    Private mAdoCn As Connection
    ''' <summary>
    ''' Stays Cancel unless Finish runs with an open connection, or the automatic path finds an
    ''' original language already stored.
    ''' </summary>
    Private Response As DialogResult

    ''' <summary>
    ''' One flag per mldb table, set by CheckForMldbTables and by CreateMldbTables; each picks the
    ''' tick or cross image for its row in the table grid.
    ''' </summary>
    Private boolAttribs As Boolean = False
    Private boolLanguages As Boolean = False
    Private boolColumns As Boolean = False
    Private boolTexts As Boolean = False
    ''' <summary>
    ''' AND of the four flags above; it gates Next on the tables step, the Create Tables button and
    ''' Finish.
    ''' </summary>
    Private boolAllTables As Boolean = False
    ''' <summary>
    ''' Set by InitStepOriginal when an OriginalLanguage attribute already exists, which lets
    ''' ShowConnectDialog finish without showing the form.
    ''' </summary>
    Private boolOrigFound As Boolean = False

    ''' <summary>
    ''' Values run 0, 1, 2, and stepFirst and stepLast alias the two ends so SetStep can enable
    ''' buttons by comparison; stepCount follows stepLast and evaluates to 3.
    ''' </summary>
    Private Enum enumSteps
        stepConnect
        stepTables
        stepOriginal
        stepFirst = stepConnect
        stepLast = stepOriginal
        stepCount
    End Enum

    ''' <summary>
    ''' Same order as the rows added in InitStepTables, so each value is also that table's row index
    ''' in dgTables.
    ''' </summary>
    Private Enum enumTableIndex
        tiAttributes
        tiLanguages
        tiColumns
        tiTexts
    End Enum
    ''' <summary>
    ''' Indexes into ilForStControls: tick is 0 and cross is 1.
    ''' </summary>
    Private Enum enumImages
        imTick
        imCross
    End Enum

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Dim lOffset As Long
        ' Panel1's left offset serves as the margin everywhere: Panels 2 and 3 are laid exactly
        ' over Panel1 so BringToFront can switch steps, and the client area is sized to leave that
        ' margin right of and below Finish.
        lOffset = Panel1.Left
        Panel2.SetBounds(lOffset, lOffset, Panel1.Width, Panel1.Height)
        Panel3.SetBounds(lOffset, lOffset, Panel1.Width, Panel1.Height)
        SetClientSizeCore(btFinish.Left + btFinish.Width + lOffset, btFinish.Top + btFinish.Height + lOffset)

        ' Define which controls anchor to which edges (can't be done in the designer,
        '  because those controls have already taken up the anchors they require)
        btCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btHelp.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btBack.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btNext.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btFinish.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Panel2.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Panel3.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

        ' Help file used by F1 through HelpProvider1 and by the Help button.
        HelpProvider1.HelpNamespace = modMain.HelpFile

        ' Relabels every control when the runtime language changes; the Disposed handler removes
        ' it so the shared event no longer points at a closed form.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    ''' <summary>
    ''' Returns OK only when the connections and dataset are handed out; otherwise the ByRef
    ''' arguments are left as the caller passed them. Example: a string is given, all four tables
    ''' exist and OriginalLanguage is stored, so the form is never shown, the string is added to the
    ''' recent list and OK is returned.
    ''' </summary>
    Friend Function ShowConnectDialog( _
               ByRef AdoNetConn As OleDbConnection, _
            ByRef datasetMldb As MldbDataSet, _
            ByRef AdoConn As Connection, _
            Optional ByVal ConnectString As String = "") _
                As DialogResult

        ' Default for every path that does not reach OK, including closing the window from its
        ' title bar.
        Response = DialogResult.Cancel

        Try

            If ConnectString <> "" Then
                'Insert the given connect string into text box
                Me.txtConnectString.Text = ConnectString
                ' Puts the caret at the start with nothing selected.
                Me.txtConnectString.Select(0, 0)
                If OpenDb() Then
                    If boolAllTables Then
                        SetStep(enumSteps.stepOriginal)
                        If boolOrigFound Then
                            Me.AddToRecentList()
                            Response = DialogResult.OK
                        End If
                    Else
                        SetStep(enumSteps.stepTables)
                    End If
                Else
                    SetStep(enumSteps.stepConnect)
                End If
                ' When the automatic path stops short, the form opens at the step it reached, for
                ' example the tables step showing crosses for the missing tables.
                If Response <> DialogResult.OK Then
                    Me.ShowDialog()
                End If
            Else
                SetStep(enumSteps.stepConnect)
                Me.ShowDialog()
            End If

            If Response = DialogResult.OK Then
                AdoNetConn = mAdoNetCn
                datasetMldb = mDataset
                AdoConn = mAdoCn
            Else
                ' Nothing is handed out, so the connections opened here are closed.
                If Not mAdoNetCn Is Nothing Then mAdoNetCn.Close()
                ' The ADO connection is closed only when it is actually open; on OK it is not
                ' closed, because the caller now holds it.
                If Not mAdoCn Is Nothing AndAlso mAdoCn.State = ObjectStateEnum.adStateOpen Then mAdoCn.Close()
            End If

        Catch ex As Exception

            ' Shows the error, and the function returns Response as it stood when the exception
            ' was raised.
            MessageBox.Show("Error in frmConnect.ShowConnectDialog." & vbCrLf & ex.Message, ml_string(5, "Multi-Language Database"))

        End Try

        ' Only the ADO field is dropped; mAdoNetCn and mDataset are still referenced by the form.
        mAdoCn = Nothing
        Return Response

    End Function

    ''' <summary>
    ''' Keeps a most-recently-used list under the current user's Recent registry key: one subkey per
    ''' database named Db00000, Db00001 and so on, each with Name and ConnectString values. An
    ''' existing entry with the same string is deleted first, so each string appears once and the
    ''' one just used always gets the highest number.
    ''' </summary>
    Private Sub AddToRecentList()
        Dim ConnectString As String
        Dim DbName As String
        Dim NewKeyId As Integer

        ConnectString = mAdoNetCn.ConnectionString

        'Find or create a key under '\Software\Solritec\MLDB\Recent'
        If mAdoNetCn.Database.Length = 0 Then
            DbName = Path.GetFileName(mAdoNetCn.DataSource)
        Else
            DbName = mAdoNetCn.DataSource & "\" & mAdoNetCn.Database
        End If
        ' Opens the key for writing, creating it first if it is absent.
        Dim recentKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Solritec\MLDB\Recent")
        Dim connectKey As Microsoft.Win32.RegistryKey
        'Find or delete old reference to same database
        If recentKey.SubKeyCount = 0 Then
            'No records - create first subkey
            NewKeyId = 0
        Else
            Dim subkeyName As String
            For Each subkeyName In recentKey.GetSubKeyNames
                connectKey = recentKey.OpenSubKey(subkeyName)
                If connectKey.GetValue("ConnectString") = ConnectString Then
                    'Delete record containing same connect string
                    recentKey.DeleteSubKeyTree(subkeyName)
                End If
                connectKey.Close()
            Next
            ' Names are read again because the loop above may have removed subkeys.
            Dim key() As String = recentKey.GetSubKeyNames
            If key.Length = 0 Then
                'All records were deleted - create first subkey
                NewKeyId = 0
            Else
                ' Names are zero-padded to five digits when created, so string order equals
                ' numeric order: after Db00009 and Db00010, Mid from position 3 gives 00010, which
                ' converts to 10, and the new key is Db00011.
                Array.Sort(key)
                subkeyName = key(UBound(key))
                NewKeyId = Mid(subkeyName, 3) + 1 'Create new key one higher than highest existing key
            End If
        End If

        ' D5 pads the number to five digits, e.g. 11 becomes Db00011.
        connectKey = recentKey.CreateSubKey(String.Format("Db{0:D5}", NewKeyId))
        connectKey.SetValue("Name", DbName)
        connectKey.SetValue("ConnectString", ConnectString)
        connectKey.Close()
        recentKey.Close()
    End Sub

    ''' <summary>
    ''' Adds the selected culture to the dataset's languages and saves its English name and LCID as
    ''' the OriginalLanguage attribute, which InitStepOriginal reads back later; with no selection
    ''' nothing is stored.
    ''' </summary>
    Private Sub StoreOriginalLanguage()
        Dim culture As System.Globalization.CultureInfo = LangList.SelectedCulture

        If Not culture Is Nothing Then
            Dim languageRow As MldbDataSet.mldbLanguagesRow = Nothing
            mDataset.AddLanguage(culture.LCID, culture.EnglishName, False, languageRow)
            mDataset.SaveAttribute("OriginalLanguage", culture.EnglishName, culture.LCID)
        End If

    End Sub

    ''' <summary>
    ''' Finish can also be pressed on the tables step once all tables exist, in which case whatever
    ''' the language list holds is stored. Without an open OleDb connection the form closes with
    ''' Cancel.
    ''' </summary>
    Private Sub btFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btFinish.Click
        If Not mAdoNetCn Is Nothing AndAlso mAdoNetCn.State = ConnectionState.Open Then
            Me.AddToRecentList()
            Me.StoreOriginalLanguage()
            Response = DialogResult.OK
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the OLE DB Data Link dialog to build a new connection. Cancelling it returns Nothing
    ''' and clears the text box; otherwise the returned connection becomes mAdoCn, and OpenDb opens
    ''' it with the text box string.
    ''' </summary>
    Private Sub btConnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btConnect.Click

        Dim objConnect As MSDASC.DataLinks
        Try
            objConnect = New MSDASC.DataLinksClass
            mAdoCn = CType(objConnect.PromptNew, Connection)
            If mAdoCn Is Nothing Then
                Me.txtConnectString.Text = ""
            Else
                Me.txtConnectString.Text = mAdoCn.ConnectionString
            End If
        Catch
            MessageBox.Show(Err.Description, ml_string(137, "Error"))
        End Try

    End Sub

    ''' <summary>
    ''' The last step maps to itself.
    ''' </summary>
    Private Function GetNextStep() As enumSteps

        Select Case CurrentStep
            Case enumSteps.stepConnect
                GetNextStep = enumSteps.stepTables
            Case enumSteps.stepTables
                GetNextStep = enumSteps.stepOriginal
            Case enumSteps.stepOriginal
                GetNextStep = enumSteps.stepOriginal
            Case Else
                GetNextStep = enumSteps.stepConnect
        End Select

    End Function

    ''' <summary>
    ''' The first step maps to itself.
    ''' </summary>
    Private Function GetPrevStep() As enumSteps

        Select Case CurrentStep
            Case enumSteps.stepConnect
                GetPrevStep = enumSteps.stepConnect
            Case enumSteps.stepTables
                GetPrevStep = enumSteps.stepConnect
            Case enumSteps.stepOriginal
                GetPrevStep = enumSteps.stepTables
            Case Else
                GetPrevStep = enumSteps.stepConnect
        End Select

    End Function

    ''' <summary>
    ''' Moving on from Connect opens the database as a side effect; the tables step needs all four
    ''' tables, and the last step needs a selected culture.
    ''' </summary>
    Private Function OkToGotoNextStep() As Boolean

        Dim OkToGo As Boolean = False

        Select Case CurrentStep
            Case enumSteps.stepConnect
                OkToGo = OpenDb()
            Case enumSteps.stepTables
                OkToGo = boolAllTables
            Case enumSteps.stepOriginal
                OkToGo = Not Me.LangList.SelectedCulture Is Nothing
        End Select

        Return OkToGo

    End Function

    Private Sub SetStep(ByVal NewStep As enumSteps)

        ' The field is set first because GetNextStep, GetPrevStep and the step setup below all
        ' read it.
        CurrentStep = NewStep

        'Display panel
        Select Case CurrentStep
            Case enumSteps.stepConnect
                Panel1.BringToFront()
            Case enumSteps.stepTables
                Panel2.BringToFront()
            Case enumSteps.stepOriginal
                Panel3.BringToFront()
        End Select

        'Enable/disable navigation buttons
        btBack.Enabled = CurrentStep > enumSteps.stepFirst
        btNext.Enabled = CurrentStep < enumSteps.stepLast
        btFinish.Enabled = CurrentStep = enumSteps.stepLast

        ' Runs after the button settings so that InitStepTables can turn Finish on for the tables
        ' step.
        Select Case CurrentStep
            Case enumSteps.stepConnect
            Case enumSteps.stepTables
                Me.InitStepTables()
            Case enumSteps.stepOriginal
                Me.InitStepOriginal()
        End Select
    End Sub

    Private Sub btNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btNext.Click
        If Me.OkToGotoNextStep Then
            SetStep(GetNextStep)
        End If
    End Sub

    Private Sub btBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btBack.Click
        ' Going back leaves the connections, dataset and flags as they are.
        SetStep(GetPrevStep)
    End Sub

    ''' <summary>
    ''' Keeps both connections in step with the text box and returns True whenever the OleDb
    ''' connection is open, even when tables are missing. With an empty text box it returns False
    ''' and changes nothing, boolAllTables included.
    ''' </summary>
    Private Function OpenDb() As Boolean 'Returns TRUE if successful
        OpenDb = False
        If txtConnectString.Text <> "" Then
            ' An open ADO connection is kept when its string still matches the text box and closed
            ' otherwise, so the open below uses the new string.
            If mAdoCn Is Nothing Then
                mAdoCn = New ADODB.Connection
            ElseIf mAdoCn.State = ObjectStateEnum.adStateOpen Then
                If txtConnectString.Text <> mAdoCn.ConnectionString Then
                    mAdoCn.Close()
                End If
            End If
            If mAdoCn.State = ObjectStateEnum.adStateClosed Then
                Try
                    ' A failure here is swallowed and mAdoCn stays closed; the return value
                    ' depends only on the OleDb connection.
                    mAdoCn.Open(txtConnectString.Text)
                    ' Client-side cursors are used for recordsets opened on this connection.
                    mAdoCn.CursorLocation = CursorLocationEnum.adUseClient
                Catch
                End Try
            End If
            ' An OleDb connection built from a different string is closed, disposed and dropped so
            ' that a new one is built below.
            If Not mAdoNetCn Is Nothing AndAlso mAdoNetCn.ConnectionString <> txtConnectString.Text Then
                'Ado.NEt connection exists but represents the wrong database
                If mAdoNetCn.State <> ConnectionState.Closed Then
                    mAdoNetCn.Close()
                End If
                If Not mAdoNetCn Is Nothing Then
                    mAdoNetCn.Dispose()
                End If
                mAdoNetCn = Nothing
            End If
            If mAdoNetCn Is Nothing Then
                ' A connection that fails to open is dropped, so Next with the same string tries
                ' again.
                Try
                    mAdoNetCn = New OleDbConnection(txtConnectString.Text)
                    mAdoNetCn.Open()
                Catch ex As Exception
                    mAdoNetCn = Nothing
                    MessageBox.Show(ex.Message, ml_string(5, "Multi-Language Database"))
                End Try
            End If

            ' Without an open OleDb connection the table flag is cleared so that neither the
            ' tables step nor the automatic path can succeed.
            If mAdoNetCn Is Nothing OrElse mAdoNetCn.State <> ConnectionState.Open Then
                boolAllTables = False
            Else
                OpenDb = True
                ' The schema check goes through mAdoCn, not the OleDb connection.
                Me.CheckForMldbTables()
                If boolAllTables Then
                    ' The dataset is rebuilt only when all four tables exist; otherwise mDataset
                    ' keeps its previous value.
                    mDataset = New MldbDataSet
                    mDataset.Initialise(mAdoNetCn)
                End If
            End If
        End If


    End Function

    ''' <summary>
    ''' Lists table names through an ADOX catalog on the ADO connection and sets one flag per mldb
    ''' table found. The names must match exactly unless Option Compare Text is in effect.
    ''' </summary>
    Private Sub CheckForMldbTables()

        Dim objCatalog As New ADOX.Catalog
        Dim objTable As ADOX.Table

        objCatalog.ActiveConnection = mAdoCn

        boolAttribs = False
        boolLanguages = False
        boolColumns = False
        boolTexts = False

        For Each objTable In objCatalog.Tables
            If objTable.Name = "mldbAttributes" Then
                boolAttribs = True
            ElseIf objTable.Name = "mldbLanguages" Then
                boolLanguages = True
            ElseIf objTable.Name = "mldbColumns" Then
                boolColumns = True
            ElseIf objTable.Name = "mldbTexts" Then
                boolTexts = True
            End If
        Next

        'Only if all four tables exist
        boolAllTables = boolAttribs And boolLanguages And boolColumns And boolTexts

    End Sub

    ''' <summary>
    ''' Rebuilds the four grid rows each time the tables step is shown, giving each a tick or a
    ''' cross from the flags.
    ''' </summary>
    Private Sub InitStepTables()

        Dim dvgc As clsDvgTextAndImageCell

        With Me.dgTables
            'Initialise rows
            .Rows.Clear()
            .Rows.Add("mldbAttributes")
            .Rows.Add("mldbLanguages")
            .Rows.Add("mldbColumns")
            .Rows.Add("mldbTexts")

            ' Add ticks and crosses
            dvgc = CType(Me.dgTables.Rows(enumTableIndex.tiAttributes).Cells(0), clsDvgTextAndImageCell)
            If boolAttribs Then
                dvgc.Image = Me.ilForStControls.Images.Item(enumImages.imTick)
            Else
                dvgc.Image = Me.ilForStControls.Images.Item(enumImages.imCross)
            End If

            dvgc = CType(Me.dgTables.Rows(enumTableIndex.tiLanguages).Cells(0), clsDvgTextAndImageCell)
            If boolLanguages Then
                dvgc.Image = Me.ilForStControls.Images.Item(enumImages.imTick)
            Else
                dvgc.Image = Me.ilForStControls.Images.Item(enumImages.imCross)
            End If

            dvgc = CType(Me.dgTables.Rows(enumTableIndex.tiColumns).Cells(0), clsDvgTextAndImageCell)
            If boolColumns Then
                dvgc.Image = Me.ilForStControls.Images.Item(enumImages.imTick)
            Else
                dvgc.Image = Me.ilForStControls.Images.Item(enumImages.imCross)
            End If
            dvgc = CType(Me.dgTables.Rows(enumTableIndex.tiTexts).Cells(0), clsDvgTextAndImageCell)
            If boolTexts Then
                dvgc.Image = Me.ilForStControls.Images.Item(enumImages.imTick)
            Else
                dvgc.Image = Me.ilForStControls.Images.Item(enumImages.imCross)
            End If

            'Set display properties
            .ClearSelection()

        End With
        ' Create Tables stays available only while a table is missing; Finish is enabled on this
        ' step once none is.
        Me.btCreateTables.Enabled = Not Me.boolAllTables
        Me.btFinish.Enabled = boolAllTables


    End Sub

    ''' <summary>
    ''' Creates only the missing tables, in the order Attributes, Columns, Languages, Texts, so that
    ''' both tables referenced by the mldbTexts foreign keys exist before it. Each table created
    ''' flips its flag and turns its grid icon to a tick.
    ''' </summary>
    Private Sub CreateMldbTables()

        Dim objCatalog As ADOX.Catalog
        Dim objNewTable As ADOX.Table
        Dim objColumn As ADOX.Column
        Dim objDataGridViewRow As DataGridViewRow
        Dim strDbType As String

        Try
            ' Should give an error if the DBMS does not support the DBMS Name property
            strDbType = mAdoCn.Properties.Item("DBMS Name").Value
        Catch
            strDbType = ml_string(138, "Unknown DBMS")
        End Try

        objCatalog = New ADOX.Catalog
        objCatalog.ActiveConnection = mAdoCn

        If boolAttribs = False Then

            'Add mldbAttributes table
            objNewTable = New ADOX.Table  'This is sooo silly!
            objNewTable.Name = "mldbAttributes"
            ' Name and TextValue are 50-character Unicode strings and NumValue is an integer; no
            ' key is defined on this table.
            objNewTable.Columns.Append("Name", ADOX.DataTypeEnum.adVarWChar, 50)
            objNewTable.Columns.Append("TextValue", ADOX.DataTypeEnum.adVarWChar, 50)
            objNewTable.Columns.Append("NumValue", ADOX.DataTypeEnum.adInteger)
            objCatalog.Tables.Append(objNewTable)
            boolAttribs = True

            objDataGridViewRow = Me.dgTables.Rows(enumTableIndex.tiAttributes)
            CType(objDataGridViewRow.Cells(0), clsDvgTextAndImageCell).Image = Me.ilForStControls.Images.Item(enumImages.imTick)

        End If

        If boolColumns = False Then

            'Add mldbColumns table
            objNewTable = New ADOX.Table  'This is sooo silly!
            objNewTable.Name = "mldbColumns"
            ' ADOX requires ParentCatalog to be set before the provider-specific Autoincrement
            ' property can be set.
            objColumn = New ADOX.Column
            With objColumn
                .Name = "ColumnId"
                .Type = ADOX.DataTypeEnum.adInteger
                .ParentCatalog = objCatalog
                .Properties("Autoincrement").Value = True
            End With
            objNewTable.Columns.Append(objColumn, ADOX.DataTypeEnum.adVarWChar)
            objNewTable.Columns.Append("TableName", ADOX.DataTypeEnum.adVarWChar, 50)
            objNewTable.Columns.Append("TextColumn", ADOX.DataTypeEnum.adVarWChar, 50)
            objNewTable.Columns.Append("KeyColumn", ADOX.DataTypeEnum.adVarWChar, 50)
            objCatalog.Tables.Append(objNewTable)
            ' The primary key is added after the table has been appended to the catalog.
            objNewTable.Keys.Append("PK_mldbColumns", ADOX.KeyTypeEnum.adKeyPrimary, "ColumnId")
            boolColumns = True

            objDataGridViewRow = Me.dgTables.Rows(enumTableIndex.tiColumns)
            CType(objDataGridViewRow.Cells(0), clsDvgTextAndImageCell).Image = Me.ilForStControls.Images.Item(enumImages.imTick)

        End If

        If boolLanguages = False Then

            'Add mldbLanguages table
            objNewTable = New ADOX.Table  'This is sooo silly!
            objNewTable.Name = "mldbLanguages"
            objNewTable.Columns.Append("LanguageId", ADOX.DataTypeEnum.adInteger)
            objNewTable.Columns.Append("LanguageName", ADOX.DataTypeEnum.adVarWChar, 50)
            objCatalog.Tables.Append(objNewTable)
            ' LanguageId becomes the primary key, which the mldbTexts foreign key refers to.
            objNewTable.Keys.Append("PK_mldbLanguages", ADOX.KeyTypeEnum.adKeyPrimary, "LanguageId")
            boolLanguages = True

            objDataGridViewRow = Me.dgTables.Rows(enumTableIndex.tiLanguages)
            CType(objDataGridViewRow.Cells(0), clsDvgTextAndImageCell).Image = Me.ilForStControls.Images.Item(enumImages.imTick)

        End If

        If boolTexts = False Then

            'Add mldbTexts table
            objNewTable = New ADOX.Table
            objNewTable.Name = "mldbTexts"
            objNewTable.Columns.Append("LanguageId", ADOX.DataTypeEnum.adInteger)
            objNewTable.Columns.Append("ColumnId", ADOX.DataTypeEnum.adInteger)
            objNewTable.Columns.Append("KeyId", ADOX.DataTypeEnum.adInteger)
            ' Long Unicode text, so translations are not limited to 50 characters.
            objNewTable.Columns.Append("LanguageText", ADOX.DataTypeEnum.adLongVarWChar)
            ' For SQL Server the keys are not defined through ADOX; they are added after the table
            ' exists with ALTER TABLE statements sent through the ADO connection.
            If strDbType <> "Microsoft SQL Server" Then
                objNewTable.Keys.Append("FK_mldbTexts_mldbLanguages", ADOX.KeyTypeEnum.adKeyForeign, "LanguageId", "mldbLanguages", "LanguageId")
                objNewTable.Keys.Append("FK_mldbTexts_mldbColumns", ADOX.KeyTypeEnum.adKeyForeign, "ColumnId", "mldbColumns", "ColumnId")
            End If
            objCatalog.Tables.Append(objNewTable)
            If strDbType = "Microsoft SQL Server" Then
                mAdoCn.Execute("ALTER TABLE mldbTexts ADD CONSTRAINT " &
                     "FK_mldbTexts_mldbLanguages FOREIGN KEY ( LanguageId ) " &
                     "REFERENCES mldbLanguages ( LanguageId )")
                mAdoCn.Execute("ALTER TABLE mldbTexts ADD CONSTRAINT " &
                     "FK_mldbTexts_mldbColumns   FOREIGN KEY ( ColumnId   ) " &
                     "REFERENCES mldbColumns   ( ColumnId   )")
            End If
            boolTexts = True

            objDataGridViewRow = Me.dgTables.Rows(enumTableIndex.tiTexts)
            CType(objDataGridViewRow.Cells(0), clsDvgTextAndImageCell).Image = Me.ilForStControls.Images.Item(enumImages.imTick)

        End If

        'Close ADOX object
        boolAllTables = boolAttribs And boolLanguages And boolColumns And boolTexts
        ' Releases the catalog's hold on the ADO connection.
        objCatalog.ActiveConnection = Nothing
        objCatalog = Nothing

        'Reopen connection
        mAdoNetCn.Close()
        mAdoNetCn.Open()

        'Requery database
        If boolAllTables Then
            mDataset = New MldbDataSet
            mDataset.Initialise(mAdoNetCn)
        End If

        'Enable/disable buttons
        Me.btCreateTables.Enabled = Not Me.boolAllTables
        Me.btFinish.Enabled = boolAllTables

    End Sub

    Private Sub btCreateTables_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btCreateTables.Click
        Call CreateMldbTables()
    End Sub

    ''' <summary>
    ''' Reads the stored OriginalLanguage LCID, using -1 when there is none. With none, the default
    ''' input language's culture is preselected, e.g. 1033 for an English (United States) keyboard.
    ''' </summary>
    Private Sub InitStepOriginal()

        ' mDataset is set here, because this step is reached only after OpenDb or CreateMldbTables
        ' built it with all four tables present.
        Dim intLcId As Integer = mDataset.GetIntegerAttribute("OriginalLanguage", -1)

        If intLcId = -1 Then
            boolOrigFound = False
            Me.LangList.SelectedLcId = InputLanguage.DefaultInputLanguage.Culture.LCID
        Else
            boolOrigFound = True
            Me.LangList.SelectedLcId = intLcId
        End If

    End Sub

    Private Sub btCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btCancel.Click
        ' Set explicitly so that an earlier value cannot leak through.
        Response = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btHelp.Click
        Dim helpString As String
        ' Uses the help keyword assigned to the form through HelpProvider1.
        helpString = HelpProvider1.GetHelpKeyword(Me)
        Help.ShowHelp(Me, modMain.HelpFile, helpString)
    End Sub

    Protected Overridable Sub ml_UpdateControls() 'NOTE: Unless you're derived class overrides all controls with text, you must call MyBase.ml_UpdateControls FIRST, not last... or Bad Things may happen to your text.

        ' Each caption comes from ml_string with a numeric id and English text; LanguageChanged
        ' also calls this method.
        Me.Text = ml_string(26, "Connect to database")
        btBack.Text = ml_string(17, "<< Back")
        btCancel.Text = ml_string(18, "Cancel")
        btConnect.Text = ml_string(29, "Create Database Connection")
        btCreateTables.Text = ml_string(30, "Create Tables")
        btFinish.Text = ml_string(20, "Finish")
        btHelp.Text = ml_string(12, "Help")
        btNext.Text = ml_string(16, "Next >>")
        ' Both grid column headers use string id 85.
        clsDvgTextAndImageColumn1.HeaderText = ml_string(85, "Table")
        colTables.HeaderText = ml_string(85, "Table")
        lblConnectionStringTitle.Text = ml_string(28, "Ado Connection String")
        lblTitle1.Text = ml_string(27, "Database Connection")
        lblTitle2.Text = ml_string(31, "MLDB Database Tables")
        lblTitle3.Text = ml_string(32, "Original Language")
        SubTitle3.Text = ml_string(33, "Select the original language of the database.")

    End Sub

    Private Sub frmConnect_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Detaches from the shared LanguageChanged event that the constructor subscribed to.
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub
End Class
