' Pairs a string key with a UserField so UserFieldsDictionary can serialize one entry at a time
' and restore it with Add; XmlSerializer needs the parameterless constructor.
Namespace UserFieldDefinitions
	Public Class UserFieldsListEntry
		Private ListEntryKey As String
		Private ListEntryValue As UserField

#Region " Constructors "

		' Constructor
		Public Sub New()
		End Sub

#End Region

		Public Property Key() As String
			Get
				Return Me.ListEntryKey
			End Get
			Set(ByVal Value As String)
				Me.ListEntryKey = Value
			End Set
		End Property

		Public Property Value() As UserField
			Get
				Return Me.ListEntryValue
			End Get
			Set(ByVal Value As UserField)
				Me.ListEntryValue = Value
			End Set
		End Property

	End Class
End Namespace
