' Holds the header data of one assessment part: an id, a checksum, three revision counters and the
' version and issue strings required by IAssessmentPart. Every property stores its value in a
' private field and returns it unchanged, with no validation, derivation or side effects, so
' properties can be set in any order. The class declares no constructor, so VB supplies a public
' parameterless one, and a new instance starts with Nothing in every string and 0 in every
' Integer.
Namespace AssessmentFilesInfo
    <CLSCompliant(True)> _
    Public Class SpecificTextFields
        Implements IAssessmentPart

        'after serializing a file can be read back:
        Private STFieldsId, STFieldsChecksum As String
        ''' <summary>
        ''' The overall, texts and structure revision counters are independent fields; setting one
        ''' never changes another.
        ''' </summary>
        Private STFieldsRevNumber, STFieldsRevTexts, STFieldsRevStructure As Integer
        ''' <summary>
        ''' Version values are kept as raw strings; nothing here parses or compares them, so any
        ''' ordering check between current and minimum versions has to be done by the caller.
        ''' </summary>
        Private pSynEditCurrentVersion As String
        Private pSynEditMinVersion As String
        Private pMinToolVersion As String
        Private pToolAssemblyName As String
        Private pTORRELIOIssueVersion As String
        Private pTORRELIOIssueDate As String
        ''' <summary>
        ''' The only Integer among the issue fields, so an unset instance reports 0 here instead of
        ''' Nothing.
        ''' </summary>
        Private pTORRELIOIssueRevNumber As Integer

        ''' <summary>
        ''' Not part of IAssessmentPart, so code that holds this object only through the interface
        ''' cannot reach the id.
        ''' </summary>
        Public Property SpecificTextFieldsId() As String
            Get
                ' Assigning to the property name sets the getter's result, the same as Return
                ' STFieldsId.
                SpecificTextFieldsId = STFieldsId
            End Get
            Set(ByVal Value As String)
                STFieldsId = Value
            End Set
        End Property
        ''' <summary>
        ''' Any Integer is accepted, including a smaller or negative one; increasing the number is
        ''' left to the caller.
        ''' </summary>
        Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
            Get
                RevNumber = STFieldsRevNumber
            End Get
            Set(ByVal Value As Integer)
                STFieldsRevNumber = Value
            End Set
        End Property
        Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
            Get
                RevNumberTextsChanged = STFieldsRevTexts
            End Get
            Set(ByVal Value As Integer)
                STFieldsRevTexts = Value
            End Set
        End Property
        Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
            Get
                RevNumberStructureChanged = STFieldsRevStructure
            End Get
            Set(ByVal Value As Integer)
                STFieldsRevStructure = Value
            End Set
        End Property
        ''' <summary>
        ''' Stored exactly as assigned; this class neither computes the checksum nor checks it
        ''' against the other fields.
        ''' </summary>
        Public Property Checksum() As String Implements IAssessmentPart.Checksum
            Get
                Checksum = STFieldsChecksum
            End Get
            Set(ByVal Value As String)
                STFieldsChecksum = Value
            End Set
        End Property

        Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
            Get
                SynEditCurrentVersion = pSynEditCurrentVersion
            End Get
            Set(ByVal Value As String)
                pSynEditCurrentVersion = Value
            End Set
        End Property

        Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
            Get
                SynEditMinVersion = pSynEditMinVersion
            End Get
            Set(ByVal Value As String)
                pSynEditMinVersion = Value
            End Set
        End Property

        Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
            Get
                MinToolVersion = pMinToolVersion
            End Get
            Set(ByVal Value As String)
                pMinToolVersion = Value
            End Set
        End Property

        Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
            Get
                ToolAssemblyName = pToolAssemblyName
            End Get
            Set(ByVal Value As String)
                pToolAssemblyName = Value
            End Set
        End Property

        Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
            Get
                TORRELIOIssueVersion = pTORRELIOIssueVersion
            End Get
            Set(ByVal Value As String)
                pTORRELIOIssueVersion = Value
            End Set
        End Property

        Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
            Get
                TORRELIOIssueDate = pTORRELIOIssueDate
            End Get
            Set(ByVal Value As String)
                pTORRELIOIssueDate = Value
            End Set
        End Property

        Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
            Get
                TORRELIOIssueRevNumber = pTORRELIOIssueRevNumber
            End Get
            Set(ByVal Value As Integer)
                pTORRELIOIssueRevNumber = Value
            End Set
        End Property

    End Class


End Namespace
