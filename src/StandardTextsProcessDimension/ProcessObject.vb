' Holds one process object: its id, number, area layout id, process attribute id, revision number
' and specific texts, all as plain get/set properties. ProcessObjectsDictionary stores these as
' values and serializes each through ProcessObjectListEntry; nothing here checks or links the ids.
Imports Torrelio.QuestTool.Assessment.StandardTextsCapabilityDimension


Namespace StandardTextsProcessDimension
    Public Class ProcessObject

        Private PROAreaLayoutId As String
		Private PROId As String
        Private PROProcessAttId As String
		''' <summary>
		''' Stored as text; no numeric form is kept or checked.
		''' </summary>
		Private PRONumber As String
		''' <summary>
		''' Integer revision, 0 until set, and independent of the owning Process RevNumber.
		''' </summary>
		Private PRORevNumber As Integer
		''' <summary>
		''' Nothing until assigned, so callers must create the dictionary before adding texts.
		''' </summary>
		Private PROSpecificTexts As SpecificTextsDictionary

#Region " Constructors "

		' Constructor
		Public Sub New()
		End Sub

#End Region

		'ProcessObjectId
		Public Property ProcessObjectId() As String
			Get
				Return Me.PROId
			End Get
			Set(ByVal Value As String)
				Me.PROId = Value
			End Set
		End Property

		'ProcessObjectNumber
		Public Property ProcessObjectNumber() As String
			Get
				Return Me.PRONumber
			End Get
			Set(ByVal Value As String)
				Me.PRONumber = Value
			End Set
		End Property

		Public Property AreaLayoutId() As String
			Get
				Return Me.PROAreaLayoutId
			End Get
			Set(ByVal Value As String)
				Me.PROAreaLayoutId = Value
			End Set
		End Property

		Public Property RevNumber() As Integer
			Get
				Return Me.PRORevNumber
			End Get
			Set(ByVal Value As Integer)
				Me.PRORevNumber = Value
			End Set
		End Property

		Public Property SpecificTexts() As SpecificTextsDictionary
			Get
				Return Me.PROSpecificTexts
			End Get
			Set(ByVal Value As SpecificTextsDictionary)
				Me.PROSpecificTexts = Value
			End Set
		End Property

		Public Property ProcessAttribId() As String
			Get
				Return Me.PROProcessAttId
			End Get
			Set(ByVal Value As String)
				Me.PROProcessAttId = Value
			End Set
		End Property

	End Class
End Namespace
