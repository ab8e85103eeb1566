' Holds one assessment part's top-level data: its id, the contained languages, the process
' attribute dictionary, the popup types list, and the revision, checksum, version and issue values
' that are also exposed through IAssessmentPart. Each property is a plain read/write wrapper
' around one private field. Nothing here is computed, validated or initialised, so reference
' fields stay Nothing and numbers stay 0 until a caller or a deserializer sets them.
Namespace StandardTextsCapabilityDimension

    <CLSCompliant(True)> _
    Public Class StandardTextsCD : Implements IAssessmentPart

        ' contained languages in whole StandardTexts
        Private SCDContainedLangs As Torrelio.QuestTool.Assessment.Languages.ContainedLanguages

        ' identification of StandardTexts capabilities
        Private STCDId As String
        ' list of process attributes
        Private SCDProcessAttribs As ProcessAttributesDictionary
        ' checksum
        Private SCDChecksum As String
        ' revision numbers for whole StandardTexts
        Private SCDRevNumber As Integer
        ' revision number for any changed text
        Private SCDRevTexts As Integer
        ''' <summary>
        ''' Revision kept separately from SCDRevTexts and exposed as RevNumberStructureChanged;
        ''' nothing here increments the three revision numbers or relates them to each other.
        ''' </summary>
        Private SCDRevStructure As Integer
        ''' <summary>
        ''' Popup type definitions; PopupTypesList is not part of IAssessmentPart, unlike most of
        ''' the properties below.
        ''' </summary>
        Private SCDPopupTypesList As Torrelio.QuestTool.Assessment.QuestPopups.PopupTypesList

        ''' <summary>
        ''' Version values are kept as strings and are never parsed or compared in this class, so
        ''' any format passes through unchanged.
        ''' </summary>
        Private pSynEditCurrentVersion As String
        Private pSynEditMinVersion As String
        Private pMinToolVersion As String
        Private pToolAssemblyName As String

        ''' <summary>
        ''' Issue data; the date is a string too, so no date parsing or culture handling happens
        ''' here.
        ''' </summary>
        Private pTORRELIOIssueVersion As String
        Private pTORRELIOIssueDate As String
        Private pTORRELIOIssueRevNumber As Integer

        ''' <summary>
        ''' Not an interface member, so it is reachable only through StandardTextsCD itself.
        ''' </summary>
        Public Property StdTextsCDId() As String
            Get
                Return STCDId
            End Get
            Set(ByVal Value As String)
                STCDId = Value
            End Set
        End Property

        ''' <summary>
        ''' Reached through IAssessmentPart as well as directly; both paths read and write the same
        ''' field.
        ''' </summary>
        Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
            Get
                Return SCDRevNumber
            End Get
            Set(ByVal Value As Integer)
                SCDRevNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' The setter accepts any Integer, including a lower or negative value; no ordering against
        ''' the other revision numbers is enforced.
        ''' </summary>
        Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
            Get
                Return SCDRevTexts
            End Get
            Set(ByVal Value As Integer)
                SCDRevTexts = Value
            End Set
        End Property

        Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
            Get
                Return SCDRevStructure
            End Get
            Set(ByVal Value As Integer)
                SCDRevStructure = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; nothing checks that these languages match the ones used in the
        ''' dictionaries.
        ''' </summary>
        Public Property ContainedLanguages() As Torrelio.QuestTool.Assessment.Languages.ContainedLanguages
            Get
                Return SCDContainedLangs
            End Get
            Set(ByVal Value As Torrelio.QuestTool.Assessment.Languages.ContainedLanguages)
                SCDContainedLangs = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored dictionary reference itself, so entries added through the getter
        ''' change this object's data.
        ''' </summary>
        Public Property ProcessAttributes() As ProcessAttributesDictionary
            Get
                Return SCDProcessAttribs
            End Get
            Set(ByVal Value As ProcessAttributesDictionary)
                SCDProcessAttribs = Value
            End Set
        End Property

        Public Property PopupTypesList() As Torrelio.QuestTool.Assessment.QuestPopups.PopupTypesList
            Get
                Return SCDPopupTypesList
            End Get
            Set(ByVal Value As Torrelio.QuestTool.Assessment.QuestPopups.PopupTypesList)
                SCDPopupTypesList = Value
            End Set
        End Property

        ''' <summary>
        ''' Only stores the checksum; nothing here computes it or verifies it against the content.
        ''' </summary>
        Public Property Checksum() As String Implements IAssessmentPart.Checksum
            Get
                Return SCDChecksum
            End Get
            Set(ByVal Value As String)
                SCDChecksum = Value
            End Set
        End Property

        Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
            Get
                Return pSynEditCurrentVersion
            End Get
            Set(ByVal Value As String)
                pSynEditCurrentVersion = Value
            End Set
        End Property

        Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
            Get
                Return pSynEditMinVersion
            End Get
            Set(ByVal Value As String)
                pSynEditMinVersion = Value
            End Set
        End Property

        Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
            Get
                Return pMinToolVersion
            End Get
            Set(ByVal Value As String)
                pMinToolVersion = Value
            End Set
        End Property

        Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
            Get
                Return pToolAssemblyName
            End Get
            Set(ByVal Value As String)
                pToolAssemblyName = Value
            End Set
        End Property

        Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
            Get
                Return pTORRELIOIssueVersion
            End Get
            Set(ByVal Value As String)
                pTORRELIOIssueVersion = Value
            End Set
        End Property

        Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
            Get
                Return pTORRELIOIssueDate
            End Get
            Set(ByVal Value As String)
                pTORRELIOIssueDate = Value
            End Set
        End Property

        ''' <summary>
        ''' Integer companion to the string issue fields; it reads 0 until set.
        ''' </summary>
        Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
            Get
                Return pTORRELIOIssueRevNumber
            End Get
            Set(ByVal Value As Integer)
                pTORRELIOIssueRevNumber = Value
            End Set
        End Property

    End Class

End Namespace
