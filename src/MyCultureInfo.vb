Imports System.Globalization

''' <summary>
''' A culture as the language lists show it: ToString gives its name in the shared mNameMode.
''' </summary>
Friend Class MyCultureInfo

    Public Enum enumCultureName
        cnSystem
        cnEnglish
        cnNative
        cnRfc1766
    End Enum

    ''' <summary>
    ''' Shared by every list, so switching the mode renames the items of all of them.
    ''' </summary>
    Public Shared mNameMode As enumCultureName = enumCultureName.cnSystem

    Private mCultureInfo As CultureInfo

    Public Sub New(ByVal ci As CultureInfo)
        mCultureInfo = ci
    End Sub

    Public ReadOnly Property CultureInfo() As CultureInfo
        Get
            Return mCultureInfo
        End Get
    End Property

    Public Overrides Function ToString() As String
        Select Case mNameMode
            Case enumCultureName.cnEnglish
                Return mCultureInfo.EnglishName
            Case enumCultureName.cnNative
                Return mCultureInfo.NativeName
            Case enumCultureName.cnRfc1766
                Return mCultureInfo.Name
            Case Else
                Return mCultureInfo.DisplayName
        End Select
    End Function

End Class
