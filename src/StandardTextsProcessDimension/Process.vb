' Holds the data of one process as plain get/set properties with no checks or logic;
' ProcessesDictionary stores these as its values and writes each one inside a ProcessListEntry.
' The constructor sets nothing, so reference members start as Nothing and RevNumber as 0.
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Assessment.Languages
Imports Torrelio.QuestTool.Assessment.StandardTextsCapabilityDimension


Namespace StandardTextsProcessDimension
	<CLSCompliant(True)> Public Class Process
		Private processProcessId As String
		''' <summary>
		''' Integer revision counter, stored as given; nothing here increments it or keeps it in
		''' step with the RevNumber of the contained ProcessObject values.
		''' </summary>
		Private processRevNr As Integer
		''' <summary>
		''' Its entries are ProcessObject values keyed by string, written in sorted key order when
		''' ProcessObjectsDictionary produces XML.
		''' </summary>
		Private processProcessObjects As ProcessObjectsDictionary
		Private processSpecificTxts As SpecificTextsDictionary
		''' <summary>
		''' InAssessment, OriginalOrderNr, BelongsToOwnModel and DisplayType are all kept as free
		''' text; no value is validated or converted here, so any numeric or yes/no meaning is left
		''' to callers.
		''' </summary>
		Private processInAssessment As String
		Private processOriginalOrderNr As String
		Private processProcessType As String
		Private pBelongsToOwnModel As String
		Private pDisplayType As String

		'Constructor
		Public Sub New()
		End Sub

		'ProcessId
		Public Property ProcessId() As String
			Get
				Return Me.processProcessId
			End Get
			Set(ByVal Value As String)
				Me.processProcessId = Value
			End Set
		End Property

		'Revision number of process
		Public Property RevNumber() As Integer
			Get
				Return Me.processRevNr
			End Get
			Set(ByVal Value As Integer)
				Me.processRevNr = Value
			End Set
		End Property

		Public Property InAssessment() As String
			Get
				Return Me.processInAssessment
			End Get
			Set(ByVal Value As String)
				Me.processInAssessment = Value
			End Set
		End Property

		Public Property OriginalOrderNr() As String
			Get
				Return Me.processOriginalOrderNr
			End Get
			Set(ByVal Value As String)
				Me.processOriginalOrderNr = Value
			End Set
		End Property

		Public Property DisplayType() As String
			Get
				Return Me.pDisplayType
			End Get
			Set(ByVal value As String)
				pDisplayType = value
			End Set
		End Property

		Public Property BelongsToOwnModel() As String
			Get
				Return Me.pBelongsToOwnModel
			End Get
			Set(ByVal Value As String)
				Me.pBelongsToOwnModel = Value
			End Set
		End Property

		Public Property SpecificTextsAnyPD() As SpecificTextsDictionary
			Get
				Return Me.processSpecificTxts
			End Get
			Set(ByVal Value As SpecificTextsDictionary)
				Me.processSpecificTxts = Value
			End Set
		End Property

		Public Property ProcessObjects() As ProcessObjectsDictionary
			Get
				Return Me.processProcessObjects
			End Get
			Set(ByVal Value As ProcessObjectsDictionary)
				Me.processProcessObjects = Value
			End Set
		End Property

		'text of the process type
		Public Property ProcessType() As String
			Get
				Return Me.processProcessType
			End Get
			Set(ByVal Value As String)
				Me.processProcessType = Value
			End Set
		End Property

	End Class
End Namespace
