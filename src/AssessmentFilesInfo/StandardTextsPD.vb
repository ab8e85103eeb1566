' Keeps the header values of one assessment part, namely its id, checksum, three revision counters
' and the SynEdit, tool and issue strings that IAssessmentPart requires. Getters return the
' private field and setters overwrite it, with nothing computed, checked or triggered, so no call
' order is needed. With no declared constructor, VB adds a public parameterless one; a new object
' has Nothing for strings and 0 for Integers until a caller assigns them.
Namespace AssessmentFilesInfo
    <CLSCompliant(True)> _
    Public Class StandardTextsPD
        Implements IAssessmentPart

        'after serializing a file can be read back:
        Private STPDId, STPDChecksum As String
        ''' <summary>
        ''' Three independent counters, one per kind of revision; the code here ties none of them to
        ''' the others.
        ''' </summary>
        Private STPDRevNumber, STPDRevTexts, STPDRevStructure As Integer
        ''' <summary>
        ''' Version and issue strings are not parsed, so a malformed value is accepted and returned
        ''' unchanged.
        ''' </summary>
        Private pSynEditCurrentVersion As String
        Private pSynEditMinVersion As String
        Private pMinToolVersion As String
        Private pToolAssemblyName As String
        Private pTORRELIOIssueVersion As String
        Private pTORRELIOIssueDate As String
        ''' <summary>
        ''' Unset instances report 0 here, not Nothing, since this is the one Integer issue field.
        ''' </summary>
        Private pTORRELIOIssueRevNumber As Integer

        ''' <summary>
        ''' Outside IAssessmentPart, so callers that see only the interface have no access to this
        ''' id.
        ''' </summary>
        Public Property StdTextsPDId() As String
            Get
                StdTextsPDId = STPDId
            End Get
            Set(ByVal Value As String)
                STPDId = Value
            End Set
        End Property
        Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
            Get
                RevNumber = STPDRevNumber
            End Get
            Set(ByVal Value As Integer)
                ' Any Integer is accepted; keeping the number rising across saves is the caller's
                ' job.
                STPDRevNumber = Value
            End Set
        End Property
        Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
            Get
                RevNumberTextsChanged = STPDRevTexts
            End Get
            Set(ByVal Value As Integer)
                STPDRevTexts = Value
            End Set
        End Property
        Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
            Get
                RevNumberStructureChanged = STPDRevStructure
            End Get
            Set(ByVal Value As Integer)
                STPDRevStructure = Value
            End Set
        End Property
        Public Property Checksum() As String Implements IAssessmentPart.Checksum
            Get
                Checksum = STPDChecksum
            End Get
            Set(ByVal Value As String)
                ' Held verbatim; nothing here derives it from, or validates it against, the part's
                ' content.
                STPDChecksum = Value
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
