' SKELETON - owned by the copy wizards helper, to be replaced.
Friend Class SmoothProgress
    Inherits UserControl
    Public Property Minimum As Integer
    Public Property Maximum As Integer
    Public Property Value As Integer
    Public Property ProgressBarColor As Color
End Class
