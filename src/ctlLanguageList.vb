' A user control that lists every culture the runtime knows in a combo box, with four option
' buttons that choose how culture names are shown. On Load the system option is checked, mNameMode
' is set and the list is filled. Switching options stores the new mode in mNameMode and re-adds
' the same items so the combo reads their display text again, keeping the selection. Selection
' changes are passed on as CultureChanged, and option captions follow the application language
' through a handler that Disposed removes again.
Imports MLDB.MyCultureInfo
Imports System.Globalization


Public Class ctlLanguageList
    Inherits System.Windows.Forms.UserControl

    Public Event CultureChanged(sender As ctlLanguageList, e As EventArgs)

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' The handler is removed again in ctlLanguageList_Disposed, so it does not outlive the
        ' control.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls

    End Sub
    
    Public ReadOnly Property SelectedCulture As CultureInfo
        Get
            Dim ci As MyCultureInfo

            ci = cboSupportedLocales.SelectedItem
            If ci Is Nothing Then Return Nothing
            Return ci.CultureInfo

        End Get

    End Property

    Public Property SelectedLcId As Integer
        Get
            Dim ci As MyCultureInfo

            ci = cboSupportedLocales.SelectedItem
            ' Returning Nothing from an Integer property gives 0, so 0 means that nothing is
            ' selected.
            If ci Is Nothing Then Return Nothing
            Return ci.CultureInfo.LCID

        End Get

        Set(value As Integer)
            Dim ci As MyCultureInfo

            ' The first item with a matching LCID wins, since several cultures can share one; a
            ' value with no match leaves the selection unchanged.
            For Each ci In cboSupportedLocales.Items
                If ci.CultureInfo.LCID = value Then
                    cboSupportedLocales.SelectedItem = ci
                    Return
                End If
            Next ci

        End Set

    End Property

    Private Sub FillCombo()
        Dim ci As CultureInfo
        Dim cis() As CultureInfo
        Dim coll As ComboBox.ObjectCollection

        ' Can choose between neutral, specific, all.
        cis = System.Globalization.CultureInfo.GetCultures(CultureTypes.AllCultures)

        ' Items are cleared first so that a repeated fill does not add duplicates.
        With cboSupportedLocales
            coll = .Items
            coll.Clear()
            For Each ci In cis
                coll.Add(New MyCultureInfo(ci))
            Next ci
        End With

    End Sub

    Private Sub ctlLanguageList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TT.SetToolTip(optSystemLocale, MLString.ml_string(121, "Show list in system language"))
        TT.SetToolTip(optEnglish, MLString.ml_string(120, "Show list in English"))
        TT.SetToolTip(optNative, MLString.ml_string(119, "Show list using native languages"))
        TT.SetToolTip(optRfc1766, MLString.ml_string(118, "Show list using RFC 1766 format"))

        ' Checking the option can raise OptionChanged while the combo is still empty; mNameMode is
        ' then set directly so the fill starts in system-name mode in either case.
        optSystemLocale.Checked = True
        mNameMode = enumCultureName.cnSystem
        FillCombo()

    End Sub

    ''' <summary>
    ''' Switching options raises CheckedChanged for both the button turned off and the one turned
    ''' on; comparing with mNameMode means the list is rebuilt only when the mode really changes.
    ''' </summary>
    Private Sub OptionChanged(sender As Object, e As EventArgs) Handles optSystemLocale.CheckedChanged, optEnglish.CheckedChanged, optNative.CheckedChanged, optRfc1766.CheckedChanged
        Dim cm As enumCultureName
        Dim ci As MyCultureInfo

        If optEnglish.Checked Then
            cm = enumCultureName.cnEnglish
        ElseIf optSystemLocale.Checked Then
            cm = enumCultureName.cnSystem
        ElseIf optRfc1766.Checked Then
            cm = enumCultureName.cnRfc1766
        ElseIf optNative.Checked Then
            cm = enumCultureName.cnNative
        End If

        If cm <> mNameMode Then
            mNameMode = cm
            With cboSupportedLocales
                ' The selection is saved first because Clear drops it, and it is restored after
                ' the items are added back.
                ci = .SelectedItem
                With .Items
                    ' The array is sized to exactly Count items; an empty list gives x(-1), which
                    ' is a zero-length array.
                    Dim x(.Count - 1) As Object
                    .CopyTo(x, 0)
                    .Clear()
                    .AddRange(x)
                End With
                .SelectedItem = ci
            End With
        End If

    End Sub

    Private Sub cboSupportedLocales_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboSupportedLocales.SelectedValueChanged
        ' Raised for every selection change, including those made by SelectedLcId and by the list
        ' rebuild in OptionChanged.
        RaiseEvent CultureChanged(Me, e)
    End Sub

    Private Sub ctlLanguageList_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim w As Integer

        ' Splits the width into four equal slots: 402 / 4 = 100.5, which CInt rounds to even as
        ' 100, placing the options at 0, 100, 200 and 300.
        w = CInt(ClientSize.Width / 4)

        optSystemLocale.Width = w
        optEnglish.Width = w
        optNative.Width = w
        optRfc1766.Width = w

        optSystemLocale.Left = 0
        optEnglish.Left = w
        optNative.Left = 2 * w
        optRfc1766.Left = 3 * w

    End Sub
    ''' <summary>
    ''' Runs on each LanguageChanged and sets only the captions; it is not called on Load, so the
    ''' captions keep their first text until the language changes.
    ''' </summary>
    Protected Overridable Sub ml_UpdateControls()

        optEnglish.Text = MLString.ml_string(4, "English")
        optNative.Text = MLString.ml_string(2, "Native Language")
        optRfc1766.Text = MLString.ml_string(1, "Rfc 1766 Format")
        optSystemLocale.Text = MLString.ml_string(3, "System Language")

    End Sub

    Private Sub ctlLanguageList_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub
End Class
