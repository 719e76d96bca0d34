''' <summary>
''' A read-only record of a computer name, an IP address and a running-since date and time, all kept
''' as the strings passed in, with no parsing or checks.
''' </summary>
Friend Class clsConcurrentUser
	Sub New(ByVal ComputerName As String, ByVal IpAddress As String, ByVal RunningSinceDate As String, ByVal RunningSinceTime As String)
		mComputerName = ComputerName
		mIpAddress = IpAddress
		' Date and time are separate strings, so ordering by start moment needs both combined and
		' parsed first.
		mRunningSinceDate = RunningSinceDate
		mRunningSinceTime = RunningSinceTime
	End Sub
	
	Private mComputerName As String
	ReadOnly Property ComputerName() As String
		Get
			Return mComputerName
		End Get
	End Property

	Private mIpAddress As String
	ReadOnly Property IpAddress() As String
		Get
			Return mIpAddress
		End Get
	End Property

	Private mRunningSinceDate As String
	ReadOnly Property RunningSinceDate() As String
		Get
			Return mRunningSinceDate
		End Get
	End Property

	Private mRunningSinceTime As String
	ReadOnly Property RunningSinceTime() As String
		Get
			Return mRunningSinceTime
		End Get
	End Property
End Class
