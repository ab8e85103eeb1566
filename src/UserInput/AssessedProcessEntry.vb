' Pairs a process id with the UserValueDictionary for that process; both are plain get/set
' properties and stay Nothing until assigned.
Namespace UserInput
	Public Class AssessedProcessEntry
		'Constructor
		Public Sub New()
		End Sub

		Private APId As String
		Public Property ProcessId() As String
			Get
				Return Me.APId
			End Get
			Set(ByVal Value As String)
				Me.APId = Value
			End Set
		End Property

		Private APUserValues As UserValueDictionary
		Public Property ProcessUserValues() As UserValueDictionary
			Get
				Return Me.APUserValues
			End Get
			Set(ByVal Value As UserValueDictionary)
				Me.APUserValues = Value
			End Set
		End Property

	End Class
End Namespace
