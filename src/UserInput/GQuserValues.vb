' Holds an ArrayList of UserValueListEntry items that XmlSerializer writes as repeated
' UserValueListEntry elements; the list is Nothing until assigned.
Imports System.Xml.Serialization

Namespace UserInput
	Public Class GQuserValues

		'Constructor
		Public Sub New()
		End Sub

		Private GQUValue As ArrayList
		<XmlElement(Type:=GetType(UserValueListEntry))> _
		Public Property UserValueListEntry() As ArrayList
			Get
				Return Me.GQUValue
			End Get
			Set(ByVal Value As ArrayList)
				Me.GQUValue = Value
			End Set
		End Property

	End Class
End Namespace
