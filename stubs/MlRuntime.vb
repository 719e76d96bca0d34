' Stand-in for MlRuntime, the maker's UI translation run-time library (not served here): ml_string,
' the LanguageChanged event and the SelectLanguage form. The texts are MLDB's own string tables
' src/MlStrings.<language>.resx, compiled into satellite assemblies <language>/MLDB.resources.dll;
' English is the defaults written in the code.
Imports System.Globalization
Imports System.IO
Imports System.Resources
Imports Microsoft.Win32

Namespace Global.MlRuntime

    Public Class MlRuntime
        Friend Const RegKeySettings As String = "Software\Solritec\MLDB"
        Friend Shared Language As CultureInfo = CultureInfo.GetCultureInfo("en")
        Friend Shared ReadOnly Strings As New ResourceManager("MLDB.MlStrings", GetType(MlRuntime).Assembly)

        Public Delegate Sub LanguageChangedEventHandler()
        Private Shared mLanguageChanged As LanguageChangedEventHandler

        ''' <summary>
        ''' Forms add their ml_UpdateControls in their constructor. Their resx hold English only, so
        ''' a handler also runs when it is added: every form opens in the current UI language.
        ''' </summary>
        Public Shared Custom Event LanguageChanged As LanguageChangedEventHandler
            AddHandler(ByVal value As LanguageChangedEventHandler)
                mLanguageChanged = CType([Delegate].Combine(mLanguageChanged, value), LanguageChangedEventHandler)
                value()
            End AddHandler
            RemoveHandler(ByVal value As LanguageChangedEventHandler)
                mLanguageChanged = CType([Delegate].Remove(mLanguageChanged, value), LanguageChangedEventHandler)
            End RemoveHandler
            RaiseEvent()
                If mLanguageChanged IsNot Nothing Then mLanguageChanged()
            End RaiseEvent
        End Event

        Friend Shared Sub OnLanguageChanged()
            RaiseEvent LanguageChanged()
        End Sub
    End Class

    Public Module MLString
        ''' <summary>
        ''' The text for Id in the current UI language, or DefaultText where that language has none.
        ''' </summary>
        Public Function ml_string(ByVal Id As Integer, ByVal DefaultText As String) As String
            Dim Text As String = MlRuntime.Strings.GetString(CStr(Id), MlRuntime.Language)
            If Text Is Nothing Then Return DefaultText
            Return Text
        End Function
    End Module

    Public Class SelectLanguage
        Inherits Form

        Friend lstLanguages As New ListBox
        Friend btOK As New Button
        Private btCancel As New Button

        Public Sub New()
            Text = ml_string(54, "Select Language")
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(260, 200)
            lstLanguages.SetBounds(12, 12, 236, 140)
            lstLanguages.DisplayMember = "NativeName"
            btOK.SetBounds(92, 164, 75, 24)
            btOK.Text = "OK"
            btOK.DialogResult = DialogResult.OK
            btCancel.SetBounds(173, 164, 75, 24)
            btCancel.Text = ml_string(18, "Cancel")
            btCancel.DialogResult = DialogResult.Cancel
            AcceptButton = btOK
            CancelButton = btCancel
            Controls.AddRange(New Control() {lstLanguages, btOK, btCancel})
        End Sub

        ''' <summary>
        ''' Applies the UI language saved in the registry; with ShowDialog, lets the user choose one
        ''' (English and each language with a string table), then applies and saves it and raises
        ''' LanguageChanged.
        ''' </summary>
        Public Sub LoadSettingsAndShow(ByVal ShowDialog As Boolean)
            Dim Key As RegistryKey = Registry.CurrentUser.CreateSubKey(MlRuntime.RegKeySettings)
            MlRuntime.Language = CultureInfo.GetCultureInfo(CStr(Key.GetValue("UILanguage", "en")))
            If Not ShowDialog Then Return

            lstLanguages.Items.Add(CultureInfo.GetCultureInfo("en"))
            For Each Folder As String In Directory.GetDirectories(AppDomain.CurrentDomain.BaseDirectory)
                If File.Exists(Path.Combine(Folder, "MLDB.resources.dll")) Then
                    lstLanguages.Items.Add(CultureInfo.GetCultureInfo(Path.GetFileName(Folder)))
                End If
            Next
            lstLanguages.SelectedItem = MlRuntime.Language

            If Me.ShowDialog() = DialogResult.OK AndAlso lstLanguages.SelectedItem IsNot Nothing Then
                MlRuntime.Language = lstLanguages.SelectedItem
                Key.SetValue("UILanguage", MlRuntime.Language.Name)
                MlRuntime.OnLanguageChanged()
            End If
        End Sub
    End Class

End Namespace
