' Top-level user field definitions part, implementing IAssessmentPart with the same revision,
' checksum and version members as StandardTextsPD. Its content is a UserFieldsDictionary of
' UserField values keyed by string. All properties store and return their fields unchanged; no
' constructor is declared, so the implicit one leaves references Nothing and counters 0.
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Assessment.Languages

Namespace UserFieldDefinitions
	<CLSCompliant(True)> Public Class UserFields : Implements IAssessmentPart

#Region " Properties for IAssessmentPart "

		''' <summary>
		''' Identifier of this part; not an IAssessmentPart member and not checked here.
		''' </summary>
		Public Property UserFieldsId() As String
			Get
				Return Me.UFId
			End Get
			Set(ByVal Value As String)
				Me.UFId = Value
			End Set
		End Property

		''' <summary>
		''' RevNumber, RevNumberTextsChanged and RevNumberStructureChanged are independent counters;
		''' nothing here raises one when texts or structure change.
		''' </summary>
		Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
			Get
				Return Me.UFRevNumber
			End Get
			Set(ByVal Value As Integer)
				Me.UFRevNumber = Value
			End Set
		End Property

		Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
			Get
				Return Me.UFRevTexts
			End Get
			Set(ByVal Value As Integer)
				Me.UFRevTexts = Value
			End Set
		End Property

		Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
			Get
				Return Me.UFRevStructure
			End Get
			Set(ByVal Value As Integer)
				Me.UFRevStructure = Value
			End Set
		End Property

		''' <summary>
		''' Stored as given; nothing checks the texts of the user fields against it.
		''' </summary>
		Public Property ContainedLanguages() As ContainedLanguages
			Get
				Return Me.UFContainedLangs
			End Get
			Set(ByVal Value As ContainedLanguages)
				Me.UFContainedLangs = Value
			End Set
		End Property

		''' <summary>
		''' The dictionary writes its entries sorted by key, so output order does not depend on
		''' hashtable order; it is Nothing until assigned, so check before adding.
		''' </summary>
		Public Property UserFieldsList() As UserFieldsDictionary
			Get
				Return Me.UFUserFieldsList
			End Get
			Set(ByVal Value As UserFieldsDictionary)
				Me.UFUserFieldsList = Value
			End Set
		End Property

		''' <summary>
		''' Stored as given; this class computes or verifies no checksum.
		''' </summary>
		Public Property Checksum() As String Implements IAssessmentPart.Checksum
			Get
				Return Me.UFChecksum
			End Get
			Set(ByVal Value As String)
				Me.UFChecksum = Value
			End Set
		End Property

#End Region

#Region " Data Members for IAssessmentPart "

		Private UFId As String
		Private UFContainedLangs As ContainedLanguages
		Private UFUserFieldsList As UserFieldsDictionary
		Private UFChecksum As String
		Private UFRevNumber As Integer
		Private UFRevTexts As Integer
		Private UFRevStructure As Integer

#End Region

		''' <summary>
		''' Backing fields for the version and issue members; declared outside the data-members
		''' region but used the same way.
		''' </summary>
		Private pSynEditCurrentVersion As String
		Private pSynEditMinVersion As String
		Private pMinToolVersion As String
		Private pToolAssemblyName As String
		Private pTORRELIOIssueVersion As String
		Private pTORRELIOIssueDate As String
		Private pTORRELIOIssueRevNumber As Integer

		''' <summary>
		''' Version strings are kept as text; no format is parsed or compared here.
		''' </summary>
		Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
			Get
				Return pSynEditCurrentVersion
			End Get
			Set(ByVal value As String)
				pSynEditCurrentVersion = value
			End Set
		End Property

		Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
			Get
				Return pSynEditMinVersion
			End Get
			Set(ByVal value As String)
				pSynEditMinVersion = value
			End Set
		End Property

		Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
			Get
				Return pMinToolVersion
			End Get
			Set(ByVal value As String)
				pMinToolVersion = value
			End Set
		End Property

		Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
			Get
				Return pToolAssemblyName
			End Get
			Set(ByVal value As String)
				pToolAssemblyName = value
			End Set
		End Property

		Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
			Get
				Return Me.pTORRELIOIssueVersion
			End Get
			Set(ByVal Value As String)
				Me.pTORRELIOIssueVersion = Value
			End Set
		End Property

		Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
			Get
				Return Me.pTORRELIOIssueDate
			End Get
			Set(ByVal Value As String)
				Me.pTORRELIOIssueDate = Value
			End Set
		End Property

		''' <summary>
		''' Integer, 0 until set, unlike the two other issue members, which are strings.
		''' </summary>
		Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
			Get
				Return Me.pTORRELIOIssueRevNumber
			End Get
			Set(ByVal Value As Integer)
				Me.pTORRELIOIssueRevNumber = Value
			End Set
		End Property

	End Class
End Namespace
