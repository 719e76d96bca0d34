' Lists every culture known to .NET in a list box, with four option buttons choosing how the
' culture names are shown. The display mode lives in the shared field MyCultureInfo.mNameMode
' rather than in each item, so changing it means re-adding the existing items so their text is
' redrawn, then restoring the selection. Selection changes are passed on as CultureChanged, and
' the button captions are refreshed on each runtime LanguageChanged event, which is subscribed in
' the constructor and dropped on disposal.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Resources


Public Class ctlLanguageList2

    Public Event CultureChanged(ByVal sender As ctlLanguageList2, ByVal e As System.EventArgs)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The event is shared, so this handler must be removed in the Disposed handler or the
        ' disposed control would stay referenced and keep being updated.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
        'Add any initialization after the InitializeComponent() call

    End Sub

    Public ReadOnly Property SelectedCulture() As CultureInfo
        Get
            ' Items are the MyCultureInfo wrappers added by FillList; with nothing selected this
            ' returns Nothing.
            Dim mci As MyCultureInfo = lstSupportedLocales.SelectedItem
            If mci Is Nothing Then Return Nothing
            Return mci.CultureInfo
        End Get
    End Property
    Public Property SelectedLcId() As Integer
        Get
            Dim mci As MyCultureInfo = lstSupportedLocales.SelectedItem
            ' 0 stands for no selection.
            If mci Is Nothing Then Return 0
            Return mci.CultureInfo.LCID
        End Get
        Set(ByVal Value As Integer)
            Dim mci As MyCultureInfo
            ' Linear search in list order, so if several cultures share an LCID the first one
            ' wins; an unmatched value leaves the current selection unchanged.
            For Each mci In lstSupportedLocales.Items
                If mci.CultureInfo.LCID = Value Then
                    With lstSupportedLocales
                        .SelectedItem = mci
                        ' Scrolls so the newly selected entry sits at the top of the visible list.
                        .TopIndex = .SelectedIndex
                    End With
                    Return
                End If
            Next
        End Set
    End Property

    Private Sub FillList()
        Dim ci As CultureInfo
        Dim cis As CultureInfo() = CultureInfo.GetCultures(CultureTypes.AllCultures)
    
        With lstSupportedLocales.Items
            ' Clearing first lets FillList be called again without duplicating entries.
            .Clear()
            For Each ci In cis
                .Add(New MyCultureInfo(ci))
            Next
        End With
    End Sub

    Private Sub ctlLanguageList2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TT.SetToolTip(optSystemLocale, ml_string(121, "Show list in system language"))
        TT.SetToolTip(optEnglish, ml_string(120, "Show list in English"))
        TT.SetToolTip(optNative, ml_string(119, "Show list using native languages"))
        TT.SetToolTip(optRfc1766, ml_string(118, "Show list using RFC 1766 format"))

        optSystemLocale.Checked = True
        ' Set before FillList so the first fill is shown in the system language.
        MyCultureInfo.mNameMode = MyCultureInfo.enumCultureName.cnSystem
        FillList()
    End Sub

    Private Sub OptionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSystemLocale.CheckedChanged, optRfc1766.CheckedChanged, optNative.CheckedChanged, optEnglish.CheckedChanged
        Dim t As MyCultureInfo.enumCultureName
        ' CheckedChanged also fires for the button being unchecked; the mode comparison below
        ' turns the redundant call of each pair into a no-op.
        If optEnglish.Checked Then
            t = MyCultureInfo.enumCultureName.cnEnglish
        ElseIf optSystemLocale.Checked Then
            t = MyCultureInfo.enumCultureName.cnSystem
        ElseIf optRfc1766.Checked Then
            t = MyCultureInfo.enumCultureName.cnRfc1766
        ElseIf optNative.Checked Then
            t = MyCultureInfo.enumCultureName.cnNative
        End If
        If t <> MyCultureInfo.mNameMode Then
            MyCultureInfo.mNameMode = t
            With lstSupportedLocales
                Dim mci As MyCultureInfo = .SelectedItem
                With .Items
                    ' Copying out, clearing and re-adding the same objects keeps their order while
                    ' forcing the list to fetch each item's text again under the new mode; an
                    ' empty list gives a zero-length array.
                    Dim sa(.Count - 1) As Object
                    .CopyTo(sa, 0)
                    .Clear()
                    .AddRange(sa)
                End With
                .SelectedItem = mci
            End With
        End If
    End Sub

    Private Sub lstSupportedLocales_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSupportedLocales.SelectedValueChanged
        RaiseEvent CultureChanged(Me, e)
    End Sub

    Private Sub ctlLanguageList2_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MyBase.Layout
        Dim iWidth As Integer
        ' The division yields a Double that is rounded to Integer, e.g. a width of 406 gives
        ' 101.5, stored as 102.
        iWidth = Me.ClientSize.Width / 4
        optSystemLocale.Width = iWidth
        optEnglish.Width = iWidth
        optNative.Width = iWidth
        optRfc1766.Width = iWidth
        optSystemLocale.Left = 0
        optEnglish.Left = iWidth
        optNative.Left = 2 * iWidth
        optRfc1766.Left = 3 * iWidth
        ' The list takes all height not used by the panel holding the buttons.
        lstSupportedLocales.Height = Me.ClientSize.Height - Panel1.Height
    End Sub

    ''' <summary>
    ''' Overridable so derived controls can refresh further captions when the runtime language
    ''' changes.
    ''' </summary>
    Protected Overridable Sub ml_UpdateControls()
        optEnglish.Text = ml_string(4, "English")
        optNative.Text = ml_string(2, "Native Language")
        optRfc1766.Text = ml_string(1, "Rfc 1766 Format")
        optSystemLocale.Text = ml_string(3, "System Language")
    End Sub

    Private Sub ctlLanguageList2_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub
End Class
