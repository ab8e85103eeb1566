' Holds the header data of this part together with values kept only here: a pass phrase,
' registered master and concatenator keys, concatenator and SynEdit edit records, and the version
' and date of the tool that last saved it. The IAssessmentPart members follow the same id,
' checksum, revision and version contract as the other part classes, while the remaining members
' exist only on this class. Every member stores and returns its value with no checks or derived
' values, and auto-implemented properties need no explicit field. There is no declared
' constructor, so a new instance has Nothing in every reference member and 0 in every Integer.
Namespace AssessmentFilesInfo
    Public Class UserData
        Implements IAssessmentPart
        'after serializing a file can be read back:
        Private userDataUserDataId, userDataPassPhrase, userDataChecksum As String
        ''' <summary>
        ''' Backing fields for the three revision counters; RevNumber, RevNumberTextsChanged and
        ''' RevNumberStructureChanged each touch only their own.
        ''' </summary>
        Private userDataRevNumber, userDataRevTexts, userDataRevStructure As Integer
        Private pSynEditCurrentVersion As String
        Private pSynEditMinVersion As String
        Private pMinToolVersion As String
        Private pToolAssemblyName As String
        Private pTORRELIOIssueVersion As String
        Private pTORRELIOIssueDate As String
        Private pTORRELIOIssueRevNumber As Integer
        ''' <summary>
        ''' Backs LastSavedToolVersion; LastSavedToolDate is auto-implemented and stored separately,
        ''' so the two are not kept in step by this class.
        ''' </summary>
        Private userDataLastSavedToolVersion As String

        ''' <summary>
        ''' Not in IAssessmentPart; code holding only the interface cannot read this id.
        ''' </summary>
        Public Property UserDataId() As String
            Get
                Return userDataUserDataId
            End Get
            Set(ByVal newUserDataUserDataId As String)
                userDataUserDataId = newUserDataUserDataId
            End Set
        End Property

        ''' <summary>
        ''' The revision number. This number is increased when any changes were made in
        ''' the file and the file was saved. Even changes of texts, that usually are localized 
        ''' in language files leads to an increase of this number. The reason is, that
        ''' also the questtool needs the information, that the file has been saved with a
        ''' new version. But if only the visual layout has been changed, this number is not
        ''' increased.
        ''' </summary>
        Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
            Get
                ' Returns the stored value; nothing in this class increments it on save, so the
                ' increase described above happens in the caller.
                Return userDataRevNumber
            End Get
            Set(ByVal Value As Integer)
                userDataRevNumber = Value
            End Set
        End Property

        Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
            Get
                Return userDataRevTexts
            End Get
            Set(ByVal Value As Integer)
                userDataRevTexts = Value
            End Set
        End Property
        Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
            Get
                Return userDataRevStructure
            End Get
            Set(ByVal Value As Integer)
                userDataRevStructure = Value
            End Set
        End Property

        Public Property Checksum() As String Implements IAssessmentPart.Checksum
            Get
                Return userDataChecksum
            End Get
            Set(ByVal Value As String)
                userDataChecksum = Value
            End Set
        End Property

        ''' <summary>
        ''' Held and returned exactly as assigned; this class applies no transformation to it.
        ''' </summary>
        Public Property PassPhrase() As String
            Get
                Return userDataPassPhrase
            End Get
            Set(ByVal Value As String)
                userDataPassPhrase = Value
            End Set
        End Property

        ''' <summary>
        ''' Auto-implemented and Nothing until assigned; callers must set a RegisteredMasterKeys
        ''' instance before using its members.
        ''' </summary>
        Public Property RegisteredMasterKeys As Torrelio.QuestTool.Assessment.UserInput.RegisteredMasters.RegisteredMasterKeys

        ''' <summary>
        ''' Also Nothing until assigned, and independent of RegisteredMasterKeys.
        ''' </summary>
        Public Property RegisteredConcatenatorKeys As Torrelio.QuestTool.Assessment.UserInput.RegisteredMasters.RegisteredConcatenatorKeys

        ''' <summary>
        ''' The four concatenator values are plain strings with no parsing; date and version formats
        ''' are whatever the caller writes.
        ''' </summary>
        Public Property ConcatenatorDate As String

        Public Property ConcatenatorLastEdited As String

        Public Property ConcatenatorVersion As String

        Public Property ConcatenatorLastEditedVersion As String
        ''' <summary>
        ''' The last saved tool version
        ''' </summary>
        Public Property LastSavedToolVersion() As String
            Get
                Return userDataLastSavedToolVersion
            End Get
            Set(ByVal Value As String)
                userDataLastSavedToolVersion = Value
            End Set
        End Property

        ''' <summary>
        ''' A string, not a Date, so no culture or format conversion happens here.
        ''' </summary>
        Public Property LastSavedToolDate As String

        Public Property SynEditLastEdited As String

        ''' <summary>
        ''' The IAssessmentPart members from here on follow the same store-and-return pattern as the
        ''' other part classes.
        ''' </summary>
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
