' Records the header of one assessment part: id, checksum, overall, texts and structure revision
' numbers, and the SynEdit, tool and issue strings defined by IAssessmentPart. Each property reads
' or writes exactly one private field and nothing else, so there is no required call order and no
' validation. The implicit public parameterless constructor leaves strings as Nothing and Integers
' as 0.
Namespace AssessmentFilesInfo
    <CLSCompliant(True)> _
    Public Class UserFields
        Implements IAssessmentPart

        'after serializing a file can be read back:
        Private UFId, UFChecksum As String
        ''' <summary>
        ''' Integers default to 0, so a part that has never been assigned reports revision 0 for all
        ''' three counters.
        ''' </summary>
        Private UFRevNumber, UFRevTexts, UFRevStructure As Integer
        ''' <summary>
        ''' These SynEdit and tool strings are not interpreted here; version comparisons belong to
        ''' the caller.
        ''' </summary>
        Private pSynEditCurrentVersion As String
        Private pSynEditMinVersion As String
        Private pMinToolVersion As String
        Private pToolAssemblyName As String
        Private pTORRELIOIssueVersion As String
        Private pTORRELIOIssueDate As String
        ''' <summary>
        ''' Like the three counters, defaults to 0 rather than Nothing.
        ''' </summary>
        Private pTORRELIOIssueRevNumber As Integer

        ''' <summary>
        ''' The id is outside IAssessmentPart; interface-only callers cannot see it.
        ''' </summary>
        Public Property UserFieldsId() As String
            Get
                UserFieldsId = UFId
            End Get
            Set(ByVal Value As String)
                UFId = Value
            End Set
        End Property
        Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
            Get
                RevNumber = UFRevNumber
            End Get
            Set(ByVal Value As Integer)
                ' The setter stores any Integer without comparing it to the previous value, so the
                ' number can go down.
                UFRevNumber = Value
            End Set
        End Property
        Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
            Get
                RevNumberTextsChanged = UFRevTexts
            End Get
            Set(ByVal Value As Integer)
                UFRevTexts = Value
            End Set
        End Property
        Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
            Get
                RevNumberStructureChanged = UFRevStructure
            End Get
            Set(ByVal Value As Integer)
                UFRevStructure = Value
            End Set
        End Property
        Public Property Checksum() As String Implements IAssessmentPart.Checksum
            Get
                Checksum = UFChecksum
            End Get
            Set(ByVal Value As String)
                ' No computation or verification: the checksum is whatever was last assigned.
                UFChecksum = Value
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

        ''' <summary>
        ''' Stored as a string; nothing here loads or checks an assembly by this name.
        ''' </summary>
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
