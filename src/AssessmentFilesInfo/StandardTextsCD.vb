' Carries the identifying and versioning data of one assessment part: an id, a checksum, three
' revision counters and the tool and issue version strings that IAssessmentPart demands. Each
' property is a plain pass-through to one private field, with no checks and no computed values, so
' the order of assignments does not matter. Because no constructor is declared, VB provides a
' public parameterless one, and a fresh object holds Nothing in each string and 0 in each Integer.
Namespace AssessmentFilesInfo

    <CLSCompliant(True)> _
    Public Class StandardTextsCD
        Implements IAssessmentPart

        'after serializing a file can be read back:
        Private STCDId, SCDChecksum As String
        ''' <summary>
        ''' Backing fields for RevNumber, RevNumberTextsChanged and RevNumberStructureChanged
        ''' respectively; each is written only through its own setter.
        ''' </summary>
        Private SCDRevNumber, SCDRevTexts, SCDRevStructure As Integer
        ''' <summary>
        ''' Both SynEdit version values are free-form strings; no format and no
        ''' current-versus-minimum ordering is enforced here.
        ''' </summary>
        Private pSynEditCurrentVersion As String
        Private pSynEditMinVersion As String
        Private pMinToolVersion As String
        Private pToolAssemblyName As String
        Private pTORRELIOIssueVersion As String
        Private pTORRELIOIssueDate As String
        ''' <summary>
        ''' Integer, so it defaults to 0 while the other issue fields default to Nothing.
        ''' </summary>
        Private pTORRELIOIssueRevNumber As Integer

        ''' <summary>
        ''' The id is held in STCDId and stays Nothing until assigned; neither uniqueness nor
        ''' format is checked.
        ''' </summary>
        Public Property StdTextsCDId() As String
            Get
                ' VB returns whatever was last assigned to the property name, so this line is the
                ' getter's result.
                StdTextsCDId = STCDId
            End Get
            Set(ByVal Value As String)
                STCDId = Value
            End Set
        End Property
        Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
            Get
                RevNumber = SCDRevNumber
            End Get
            Set(ByVal Value As Integer)
                ' No bounds check: 0, a negative number or a number lower than before is stored as
                ' is.
                SCDRevNumber = Value
            End Set
        End Property
        Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
            Get
                RevNumberTextsChanged = SCDRevTexts
            End Get
            Set(ByVal Value As Integer)
                SCDRevTexts = Value
            End Set
        End Property
        Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
            Get
                RevNumberStructureChanged = SCDRevStructure
            End Get
            Set(ByVal Value As Integer)
                SCDRevStructure = Value
            End Set
        End Property
        ''' <summary>
        ''' The checksum is opaque here: it is neither calculated nor verified, only held for
        ''' whoever computes and compares it.
        ''' </summary>
        Public Property Checksum() As String Implements IAssessmentPart.Checksum
            Get
                Checksum = SCDChecksum
            End Get
            Set(ByVal Value As String)
                SCDChecksum = Value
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

        ''' <summary>
        ''' The minimum version is only recorded; nothing in this class compares it with any running
        ''' tool version.
        ''' </summary>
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
