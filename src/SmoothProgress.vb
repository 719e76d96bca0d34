''' <summary>
''' A progress bar that fills with ProgressBarColor and draws its Text (the table being copied,
''' then "Finished") centred over the bar. Each change repaints at once, so the bar moves while
''' a copy loop runs on the UI thread.
''' </summary>
Friend Class SmoothProgress
    Inherits UserControl

    Private mMinimum As Integer = 0
    Private mMaximum As Integer = 100
    Private mValue As Integer = 0
    Private mProgressBarColor As Color = SystemColors.Highlight

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        BorderStyle = BorderStyle.FixedSingle
    End Sub

    Public Property Minimum As Integer
        Get
            Return mMinimum
        End Get
        Set(value As Integer)
            mMinimum = value
            Refresh()
        End Set
    End Property

    Public Property Maximum As Integer
        Get
            Return mMaximum
        End Get
        Set(value As Integer)
            mMaximum = value
            Refresh()
        End Set
    End Property

    Public Property Value As Integer
        Get
            Return mValue
        End Get
        Set(value As Integer)
            mValue = value
            Refresh()
        End Set
    End Property

    Public Property ProgressBarColor As Color
        Get
            Return mProgressBarColor
        End Get
        Set(value As Color)
            mProgressBarColor = value
            Refresh()
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        Refresh()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim w As Integer = 0
        ' With Maximum equal to Minimum (nothing to copy) the bar stays empty.
        If mMaximum > mMinimum Then
            w = CInt(ClientSize.Width * Math.Min(Math.Max(mValue - mMinimum, 0), mMaximum - mMinimum) / (mMaximum - mMinimum))
        End If
        Using b As New SolidBrush(mProgressBarColor)
            e.Graphics.FillRectangle(b, 0, 0, w, ClientSize.Height)
        End Using
        TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, _
            TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
