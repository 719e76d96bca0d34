''' <summary>
''' A predicate object that tests whether a clsBooleanAndLanguage has the language ID given at
''' construction.
''' </summary>
Friend Class clsBooleanAndLanguageMatchId
	Sub New(ByVal LangId As Integer)
		mLangId = LangId
	End Sub
	Private mLangId As Integer
	Public Function Matches(Lang As clsBooleanAndLanguage) As Boolean
		Return (Lang.LanguageID = mLangId)
	End Function

End Class
