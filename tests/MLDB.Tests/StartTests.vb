Imports System.Linq
Imports System.Threading
Imports Microsoft.Win32
Imports MlRuntime

''' <summary>
''' Runs the program's own start, Sub Main, on an STA thread (needs a display: Xvfb). An
''' Application.Idle handler looks at the open windows as a user would, then closes them so
''' Sub Main returns.
''' </summary>
Public Class StartTests

    Shared Sub New()
        ' HOME (and so Mono's registry) is a temp folder: MLDB.runsettings, set by Directory.Build.props.
        Registry.CurrentUser.CreateSubKey("Software\Solritec\MLDB").SetValue("LicenseOwner", "Test Owner")
    End Sub

    ''' <summary>
    ''' Calls Sub Main; Check runs at each idle moment of its message loops until it returns True.
    ''' </summary>
    Private Shared Sub RunMain(ByVal Check As Func(Of MLDB.frmMain, Boolean))
        Dim Failure As Exception = Nothing
        Dim Done As Boolean = False
        Dim t As New Thread(
            Sub()
                AddHandler Application.Idle,
                    Sub(sender, e)
                        Dim Main As MLDB.frmMain = Application.OpenForms.OfType(Of MLDB.frmMain).FirstOrDefault()
                        If Done OrElse Main Is Nothing OrElse Not Main.Visible Then Return
                        Try
                            Done = Check(Main)
                        Catch ex As Exception
                            Failure = ex
                            Done = True
                        End Try
                        If Done Then
                            For Each frm As Form In Application.OpenForms.Cast(Of Form).Reverse().ToArray()
                                frm.Close()
                            Next
                        End If
                    End Sub
                Try
                    MLDB.modMain.Main()
                Catch ex As Exception
                    Failure = ex
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(60000), "Sub Main did not return")
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    <Fact>
    Public Sub StartShowsSplashAndMainWindowWithOnlyConnectEnabled()
        RunMain(Function(Main)
                    Dim Splash As MLDB.frmSplash = Application.OpenForms.OfType(Of MLDB.frmSplash).Single()
                    Assert.Equal(ml_string(123, "Licensed to ") & "Test Owner", Splash.lblLicensedTo.Text)
                    Assert.Equal(6, Main.ImageList16.Images.Count)
                    Assert.Equal({True, False, False, False, False, False},
                                 Main.ToolBar1.Buttons.Cast(Of ToolBarButton).Select(Function(b) b.Enabled).ToArray())
                    Return True
                End Function)
    End Sub

    <Fact>
    Public Sub TestErrorDialogReachesFrmErrorThroughTheThreadExceptionHandler()
        Dim Clicked As Boolean = False
        Dim Shown As MLDB.frmError = Nothing
        RunMain(Function(Main)
                    If Not Clicked Then
                        ' Extras > Test Error Dialog; its exception goes where the message loop sends
                        ' one, to Application.ThreadException. frmError's own loop calls Check again.
                        Clicked = True
                        Try
                            Main.MenuItem2.PerformClick()
                        Catch ex As Exception
                            Application.OnThreadException(ex)
                        End Try
                        Return False
                    End If
                    Dim Err As MLDB.frmError = Application.OpenForms.OfType(Of MLDB.frmError).FirstOrDefault()
                    If Err Is Nothing Then Return Shown IsNot Nothing
                    If Shown Is Nothing Then
                        Shown = Err
                        Assert.Equal("Test exception", Err.lblDescription.Text)
                        Assert.Equal(MLDB.modMain.VersionString, Err.lblVersion.Text)
                        Assert.Contains("MenuItem2_Click", Err.txtStackTrace.Text)
                    End If
                    Err.Close()
                    Return False
                End Function)
        Assert.NotNull(Shown)
    End Sub
End Class
