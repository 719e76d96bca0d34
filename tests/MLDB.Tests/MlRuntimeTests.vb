Imports System.Globalization
Imports Microsoft.Win32
Imports MlRuntime

''' <summary>
''' Checks that ml_string and open forms follow the UI language saved in the registry.
''' </summary>
Public Class MlRuntimeTests
    ' HOME (and so Mono's registry) is a temp folder: MLDB.runsettings, set by Directory.Build.props.

    Private Shared Sub ApplySavedLanguage(ByVal Name As String)
        ' Saves the language, then lets a SelectLanguage form load the settings; it is disposed
        ' straight after, so only the loaded language remains.
        Registry.CurrentUser.CreateSubKey("Software\Solritec\MLDB").SetValue("UILanguage", Name)
        Using frm As New SelectLanguage
            frm.LoadSettingsAndShow(False)
        End Using
    End Sub

    <Fact>
    Public Sub MlStringGivesTheSavedLanguagesTextOrTheDefault()
        ApplySavedLanguage("de")
        Assert.Equal("Abbrechen", ml_string(18, "Cancel"))
        ' An id with no entry falls back to the default text passed in.
        Assert.Equal("No entry", ml_string(999, "No entry"))
        ApplySavedLanguage("en")
        Assert.Equal("Cancel", ml_string(18, "Cancel"))
    End Sub

    <Fact>
    Public Sub ChoosingGermanUpdatesOpenFormsAndIsSaved()
        ApplySavedLanguage("en")
        ' As Sub Main, which loads the settings before the splash shows them.
        MLDB.modMain.ProgramSettings = New MLDB.clsProgramSettings
        ' The splash is created under English, so the first label check has the English text.
        Using Splash As New MLDB.frmSplash, frm As New SelectLanguage
            Assert.Equal("Multi-Language Database", Splash.lblMldb.Text)
            AddHandler frm.Shown, Sub()
                                      frm.lstLanguages.SelectedItem = CultureInfo.GetCultureInfo("de")
                                      frm.btOK.PerformClick()
                                  End Sub
            frm.LoadSettingsAndShow(True)
            ' The open splash took the new language without being reopened.
            Assert.Equal("Mehrsprachige Datenbank", Splash.lblMldb.Text)
        End Using
        Assert.Equal("de", Registry.CurrentUser.OpenSubKey("Software\Solritec\MLDB").GetValue("UILanguage"))
        ' Puts English back for the tests that follow.
        ApplySavedLanguage("en")
    End Sub
End Class
