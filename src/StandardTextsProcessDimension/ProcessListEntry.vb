' Carries one key and Process pair so ProcessesDictionary can serialize each hashtable entry with
' XmlSerializer and add it back on read; XmlSerializer needs the public parameterless constructor.
Imports Microsoft.VisualBasic
Imports System
Imports System.Xml.Serialization


Namespace StandardTextsProcessDimension
    '''<exclude/>
	Public Class ProcessListEntry
		Private ListEntryKey As String
		Private ListEntryValue As Process

#Region "Constructors"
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

		Public Property Value() As Process
			Get
				Return Me.ListEntryValue
			End Get
			Set(ByVal Value As Process)
				Me.ListEntryValue = Value
			End Set
		End Property

#End Region

	End Class
End Namespace
