' Holds a license owner and key in memory and stores them as string values under a per-user
' registry key. The constructor loads them at once. Property changes persist only after
' SaveToRegistry is called.
Imports Microsoft.Win32
Friend Class clsProgramSettings
	Sub New()
		'Also sets Defaults
		LoadFromRegistry()
	End Sub

	Const RegKeySettings As String = "Software\Solritec\MLDB"
	Private mLicenseKey As String

	Private mLicenseOwner As String
	Property LicenseOwner() As String
		Get
			Return mLicenseOwner
		End Get
		Set(ByVal Value As String)
			mLicenseOwner = Value
		End Set
	End Property

	Property LicenseKey() As String
		Get
			Return mLicenseKey
		End Get
		Set(ByVal Value As String)
			mLicenseKey = Value
		End Set
	End Property
	Sub SaveToRegistry()
		Dim WriteKey As Microsoft.Win32.RegistryKey
		WriteKey = Registry.CurrentUser.CreateSubKey(RegKeySettings)
		WriteKey.SetValue("LicenseKey", mLicenseKey)
		WriteKey.SetValue("LicenseOwner", mLicenseOwner)
	End Sub

	Sub LoadFromRegistry()
		'Also sets Defaults
		Dim ReadKey As Microsoft.Win32.RegistryKey
		' Reading also uses CreateSubKey, so the key is created if absent and the reads below
		' always have a key to query.
		ReadKey = Registry.CurrentUser.CreateSubKey(RegKeySettings)
		' A missing value reads as an empty string rather than Nothing.
		mLicenseKey = ReadKey.GetValue("LicenseKey", "")
		mLicenseOwner = ReadKey.GetValue("LicenseOwner", "")
	End Sub
End Class
