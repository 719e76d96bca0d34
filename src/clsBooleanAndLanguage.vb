''' <summary>
''' Pairs a language's name and numeric ID with an enabled flag; the flag stays writable after
''' construction, while the name and ID stay fixed.
''' </summary>
Friend Class clsBooleanAndLanguage
	Public Sub New(ByVal BoolVal As Boolean, ByVal LanguageName As String, ByVal LanguageID As Integer)
		mBoolVal = BoolVal
		mLanguageName = LanguageName
		mLanguageID = LanguageID
	End Sub
	
	Private mBoolVal As Boolean
	Property Enabled() As Boolean
		Get
			Return mBoolVal
		End Get
		Set(ByVal value As Boolean)
			mBoolVal = value
		End Set
	End Property

	Private mLanguageID As Integer
	ReadOnly Property LanguageID() As Integer
		Get
			Return mLanguageID
		End Get
	End Property

	Private mLanguageName As String
	ReadOnly Property LanguageName() As String
		Get
			Return mLanguageName
		End Get
	End Property

	Property LanguageNameAndEnabled() As clsBooleanAndText
		Get
			Return New clsBooleanAndText(mBoolVal, mLanguageName)
		End Get
		Set(ByVal value As clsBooleanAndText)
			' Only the flag is copied back. The assigned object's text is ignored, so the language
			' name never changes through this property.
			mBoolVal = value.BooleanValue
		End Set
	End Property

End Class
