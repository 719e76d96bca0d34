''' <summary>
''' Pairs a flag that can be flipped in place with a fixed text, so one grid cell value carries both
''' a checkbox state and its label; BindableMe returns this same instance for binding.
''' </summary>
Friend Class clsBooleanAndText
    Private mBoolVal As Boolean
    Private mText As String

    Public Sub New(BoolVal As Boolean, Text As String)

        mBoolVal = BoolVal
        mText = Text

    End Sub
    Public ReadOnly Property BooleanValue As Boolean
        Get
            Return mBoolVal
        End Get

    End Property
    Public ReadOnly Property Text As String
        Get
            Return mText
        End Get

    End Property
    Public Sub Toggle()
        mBoolVal = Not mBoolVal
    End Sub
    Public ReadOnly Property BindableMe As clsBooleanAndText
        Get
            Return Me
        End Get

    End Property
End Class
