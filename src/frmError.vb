''' <summary>
''' Shows an exception in a modal dialog and lets the user save or email a plain-text report of it.
''' ShowError stores the exception and extra info in fields, fills the labels, then blocks in
''' ShowDialog. The save and email buttons both build their text through ReportString from those
''' stored fields, so ShowError must run before either button is used. The constructor subscribes
''' ml_UpdateControls to the runtime's LanguageChanged event so captions follow language changes,
''' and the Disposed handler unsubscribes it.
''' </summary>
Friend Class frmError

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The shared event keeps a reference to this form until frmError_Disposed removes the
        ' handler.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf Me.ml_UpdateControls
    End Sub

    ''' <summary>
    ''' Set only by ShowError and read by ReportString when a button is clicked.
    ''' </summary>
    Private mExc As Exception
    Private mInfo As String

    Public Sub ShowError(ByVal Exc As Exception, ByVal AdditionalInfo As String)
        mExc = Exc
        mInfo = AdditionalInfo
        lblVersion.Text = modMain.VersionString
        lblDescription.Text = Exc.Message
        txtStackTrace.Text = Exc.StackTrace
        ' Returns only after the dialog closes, for example through btContinue.
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sections are separated by blank lines and every line ends in CRLF, so the text reads the
    ''' same in a saved file and in an email body.
    ''' </summary>
    Private Function ReportString() As String
        Dim report As New System.Text.StringBuilder()

        report.Append("Error in Multi-Language Database" & vbCrLf)
        report.Append("Date:    " & Now & vbCrLf)
        report.Append("Version: " & VersionString & vbCrLf)
        report.Append(vbCrLf)
        report.Append("Description:" & vbCrLf)
        report.Append(vbCrLf)
        report.Append(mExc.Message & vbCrLf)
        report.Append(vbCrLf)
        report.Append("Additional Info:" & vbCrLf)
        report.Append(vbCrLf)
        report.Append(mInfo & vbCrLf)
        report.Append(vbCrLf)
        report.Append("Stack Trace:" & vbCrLf)
        report.Append(vbCrLf)
        report.Append(mExc.StackTrace & vbCrLf)

        Return report.ToString
    End Function

    Private Sub btContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btContinue.Click
        Me.Close()
    End Sub

    Private Sub btReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReport.Click
        Dim FileStream As System.IO.FileStream
        Dim DialogueBox As New SaveFileDialog

        DialogueBox.Filter = ml_string(139, "txt files (*.txt)|*.txt|All files (*.*)|*.*")
        DialogueBox.FilterIndex = 1
        DialogueBox.RestoreDirectory = True
        DialogueBox.FileName = "MldbError.txt"

        Try
            If DialogueBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                FileStream = DirectCast(DialogueBox.OpenFile, System.IO.FileStream)
                ' Closing the writer, also on a failed write, closes the file.
                Using sw As New System.IO.StreamWriter(FileStream)
                    sw.Write(Me.ReportString)
                End Using
            End If
        Catch Exc As Exception
            MessageBox.Show(ml_string(146, "Error saving report.") & vbCrLf & Exc.Message, _
                            ml_string(5, "Multi-Language Database"))
        End Try
    End Sub

    Private Sub btEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btEmail.Click
        Try
            Dim report As String = Me.ReportString()
            Dim mailto As String
            Dim ph As Process

            Dim address As String = "support@mldb.example"
            Dim subject As String = "Error in Multi-Language Database"

            ' UrlEncode writes spaces as "+", which a mail client may show literally, so each "+"
            ' becomes "%20"; a real plus sign was already encoded as "%2b" and is left alone.
            report = System.Web.HttpUtility.UrlEncode(report)
            report = report.Replace("+", "%20")

            subject = System.Web.HttpUtility.UrlEncode(subject)
            subject = subject.Replace("+", "%20")

            mailto = String.Format("mailto:{0}?subject={1}&body={2}", address, subject, report)

            ph = New Process
            ph.StartInfo.FileName = mailto
            ' Shell execution hands the mailto URI to the default mail handler; if none is
            ' registered, Start throws and the Catch shows the message.
            ph.StartInfo.UseShellExecute = True
            ph.Start()
        Catch Exc As Exception
            MessageBox.Show(ml_string(149, "Error sending email.") & vbCrLf & Exc.Message & vbCrLf & vbCrLf & _
                      ml_string(148, "Please save the information to a report file and ") & vbCrLf & _
                      ml_string(147, "send it via email to support@mldb.example"), _
                      ml_string(5, "Multi-Language Database"))
        End Try

    End Sub

    ''' <summary>
    ''' Runs on each LanguageChanged event; it is not called from New, so the designer captions stay
    ''' until the first language change.
    ''' </summary>
    Protected Overridable Sub ml_UpdateControls()
        Me.Text = ml_string(5, "Multi-Language Database")
        btContinue.Text = ml_string(39, "Continue")
        btEmail.Text = ml_string(41, "Email Report")
        btReport.Text = ml_string(40, "Save Report")
        lblDescriptionCaption.Text = ml_string(38, "Description")
        lblProgramError.Text = ml_string(35, "Program Error")
        lblStackCaption.Text = ml_string(36, "Stack Trace")
        lblVersionCaption.Text = ml_string(6, "Version")
    End Sub

    Private Sub frmError_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The delegate must name the same method as in New so that it matches the handler that was
        ' added.
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf Me.ml_UpdateControls
    End Sub
End Class
