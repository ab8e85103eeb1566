' Pairs a string key with a ProcessObject so ProcessObjectsDictionary can serialize one hashtable
' entry at a time and, in ReadXml, add Key and Value back with Add; XmlSerializer needs the
' parameterless constructor.
Imports Microsoft.VisualBasic
Imports System
Imports Torrelio.QuestTool.Assessment.StandardTextsCapabilityDimension


Namespace StandardTextsProcessDimension
	Public Class ProcessObjectListEntry
		Private ListEntryKey As String
		Private ListEntryValue As ProcessObject

#Region " Constructors "

		' Constructor
		Public Sub New()
		End Sub

#End Region

#Region " Properties "

		Public Property Key() As String
			Get
				Return Me.ListEntryKey
			End Get
			Set(ByVal Value As String)
				Me.ListEntryKey = Value
			End Set
		End Property

		Public Property Value() As ProcessObject
			Get
				Return Me.ListEntryValue
			End Get
			Set(ByVal Value As ProcessObject)
				Me.ListEntryValue = Value
			End Set
		End Property

#End Region

	End Class
End Namespace
