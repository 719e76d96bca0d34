Imports MLDB

Public Class AddLanguageTests

    ''' <summary>
    ''' Runs ShowAddDialog and, once it is up, picks German (Germany) and presses OK. A message box
    ''' that comes up is closed, and then the dialog by Cancel.
    ''' </summary>
    Private Shared Function AddGerman() As DialogResult
        ' pick fires only once the modal dialog's message loop is running, so it acts on the open
        ' dialog. closer keeps ticking every 300 ms until the Using block disposes it.
        Using frm As New frmAddLanguage, pick As New Timer With {.Interval = 100}, closer As New Timer With {.Interval = 300}
            AddHandler pick.Tick, Sub()
                                      pick.Stop()
                                      closer.Start()
                                      frm.LangList.SelectedLcId = 1031
                                      frm.btOK.PerformClick()
                                  End Sub
            AddHandler closer.Tick, Sub()
                                        Dim others As New List(Of Form)
                                        For Each f As Form In Application.OpenForms
                                            If f IsNot frm Then others.Add(f)
                                        Next
                                        ' A tick that finds other forms closes them and leaves the
                                        ' dialog alone. Only a later tick that finds none presses
                                        ' Cancel, so a message box is always shut before the
                                        ' dialog.
                                        If others.Count = 0 Then frm.btCancel.PerformClick()
                                        For Each f As Form In others
                                            f.Close()
                                        Next
                                    End Sub
            pick.Start()
            Return frm.ShowAddDialog()
        End Using
    End Function

    <Fact>
    Public Sub OkAddsTheLanguageOnceAndADuplicateAddsNothing()
        Dim cs As String = TestDatabase.Create
        ' Sets the shared connection and data set on a fresh database file. Both AddGerman calls
        ' below share this same state.
        modGlobal.AdoNetConnection = TestDatabase.Open(cs)
        modGlobal.dsMldb = New MldbDataSet
        modGlobal.dsMldb.Initialise(modGlobal.AdoNetConnection)

        Assert.Equal(DialogResult.OK, AddGerman())
        ' Adding the same language a second time is expected to leave the dialog open, so only the
        ' closer's Cancel ends it.
        Assert.Equal(DialogResult.Cancel, AddGerman())
        ' Exactly one row proves the duplicate was not stored.
        Assert.Equal(1L, TestDatabase.Sql(cs, "SELECT Count(*) FROM mldbLanguages"))
        Assert.Equal("German (Germany)", TestDatabase.Sql(cs, "SELECT LanguageName FROM mldbLanguages WHERE LanguageId = ?", 1031))
    End Sub
End Class
