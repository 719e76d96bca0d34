Imports System.IO

''' <summary>
''' The start of MLDB: settings, UI language, splash, main window and the global error handler.
''' </summary>
Friend Module modMain

    ''' <summary>
    ''' Created in Main before any form, so every window can read it.
    ''' </summary>
    Friend ProgramSettings As clsProgramSettings

    ''' <summary>
    ''' MLDB.chm beside MLDB.exe.
    ''' </summary>
    Friend ReadOnly Property HelpFile() As String
        Get
            Return Path.Combine(Application.StartupPath, "MLDB.chm")
        End Get
    End Property

    Friend ReadOnly Property VersionString() As String
        Get
            ' The version of the assembly that holds this module.
            Return GetType(modMain).Assembly.GetName().Version.ToString()
        End Get
    End Property

    Friend Sub Log(ByVal Format As String, ByVal ParamArray Args() As Object)
        ' String.Format fills Args into Format, so the {0}, {1} placeholders must match Args. The
        ' output goes to the configured Trace listeners.
        Trace.WriteLine(String.Format(Format, Args))
    End Sub

    Sub Main()
        Application.EnableVisualStyles()
        ' Must run before any form is created. It sends exceptions on the UI thread to
        ' ThreadException, so the program goes on after the error window.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
        AddHandler Application.ThreadException, AddressOf Application_ThreadException
        ' Exceptions outside the UI thread arrive here. The process still terminates after the
        ' handler returns.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf CurrentDomain_UnhandledException

        ProgramSettings = New clsProgramSettings
        Using frm As New SelectLanguage
            frm.LoadSettingsAndShow(False)
        End Using

        ' The splash is shown modeless; only closing frmMain ends Application.Run.
        Dim Splash As New frmSplash
        Splash.Show()
        Application.Run(New frmMain)
    End Sub

    Private Sub Application_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ShowError(e.Exception, "Thread exception")
    End Sub

    Private Sub CurrentDomain_UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        ' ExceptionObject need not be an Exception; in that case TryCast passes Nothing on.
        ShowError(TryCast(e.ExceptionObject, Exception), "Unhandled exception")
    End Sub

    Private Sub ShowError(ByVal ex As Exception, ByVal info As String)
        Using frm As New frmError
            frm.ShowError(ex, info)
        End Using
    End Sub

End Module
