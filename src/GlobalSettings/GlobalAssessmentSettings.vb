' Carries the assessment-wide settings: contained languages, sliders, rating scales, process types
' and the starting language. It also holds the tab display switches, the assessment file
' extension, field texts for not-applicable, not-clear and not-appraisable answers, and two
' threshold values. It implements IAssessmentPart with the same revision, checksum and version
' members as FixTexts. Every property only stores and returns its backing field, without
' validation or conversion. Most values that read as flags or numbers are therefore strings, and
' the code that reads them must interpret them.
Imports Torrelio.QuestTool.Assessment.Languages

Namespace GlobalSettings
<CLSCompliant(True)> _
Public Class GlobalAssessmentSettings
    Implements IAssessmentPart

    ''' <summary>
    ''' Composite settings objects. This class creates none of them, so each stays Nothing until it
    ''' is assigned or deserialized.
    ''' </summary>
    Private settingsLanguages As Languages.ContainedLanguages
    Private settingsSliders As Sliders
    Private settingsRatingScales As RatingScales


    ' SettingsGlobalSettings
    Private settingsGlobalSettingsId As String
    ''' <summary>
    ''' Stored as given; nothing in this class computes or checks it.
    ''' </summary>
    Private settingsChecksum As String
    ''' <summary>
    ''' RevNumber, RevNumberTextsChanged and RevNumberStructureChanged are independent counters;
    ''' this class keeps no link between them.
    ''' </summary>
    Private settingsRevNr As Integer
    Private settingsRevTxts As Integer
    Private settingsRevStructure As Integer
    ''' <summary>
    ''' Backs DisplayPrepareTab. It is a string rather than a Boolean, so any text in the data
    ''' passes through unchanged.
    ''' </summary>
    Private settingsDisplayPrepare As String
    ''' <summary>
    ''' Backs DisplayAnalyzeTab despite its field name; keep this pairing when renaming either side.
    ''' </summary>
    Private settingsDisplayCharting As String
    Private settingsFileExtension As String
    ''' <summary>
    ''' These back the three field-text properties. They are declared in a different order from
    ''' those properties, so match them by name, not by position.
    ''' </summary>
    Private settingsNotApplField As String
    Private settingsNotClearField As String
    Private settingsNotAppraisableField As String
    ''' <summary>
    ''' Back LowerCLsThreshold and ReachedCLMinimumThreshold. The thresholds are kept as strings, so
    ''' no parsing or numeric range is applied here.
    ''' </summary>
    Private settingsLowerCL As String
    Private settingsreachedCL As String
    Private pProcessTypeList As ProcessTypeList
    ''' <summary>
    ''' Another string-valued switch, read and written as text without conversion.
    ''' </summary>
    Private pOwnModelEnabled As String
    Private pStartingLanguage As String

    ''' <summary>
    ''' GlobalSettingsId lies outside IAssessmentPart and, like every property here, accepts
    ''' Nothing.
    ''' </summary>
    Public Property GlobalSettingsId() As String
        Get
            Return settingsGlobalSettingsId
        End Get
        Set(value As String)
            settingsGlobalSettingsId = value

        End Set
    End Property

    Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
        Get
            Return settingsRevNr
        End Get
        Set(value As Integer)
            settingsRevNr = value

        End Set
    End Property

    Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
        Get
            Return settingsRevTxts
        End Get
        Set(value As Integer)
            settingsRevTxts = value

        End Set
    End Property

    Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
        Get
            Return settingsRevStructure
        End Get
        Set(value As Integer)
            settingsRevStructure = value

        End Set
    End Property

    ''' <summary>
    ''' Language id (e.g. en-UK)
    ''' </summary>
    Public Property StartingLanguage() As String
        Get
            Return pStartingLanguage
        End Get
        Set(ByVal value As String)
            pStartingLanguage = value
        End Set
    End Property

    ''' <summary>
    ''' Same type as FixTexts.ContainedLanguages, but the two instances are stored separately.
    ''' </summary>
    Public Property ContainedLanguages() As Languages.ContainedLanguages
        Get
            Return settingsLanguages
        End Get
        Set(value As Languages.ContainedLanguages)
            settingsLanguages = value

        End Set
    End Property

    Public Property DisplayPrepareTab() As String
        Get
            Return settingsDisplayPrepare
        End Get
        Set(value As String)
            settingsDisplayPrepare = value

        End Set
    End Property

    Public Property DisplayAnalyzeTab() As String
        Get
            Return settingsDisplayCharting
        End Get
        Set(value As String)
            settingsDisplayCharting = value

        End Set
    End Property

    ''' <summary>
    ''' Returned exactly as stored, with or without a leading dot; no normalization is done here.
    ''' </summary>
    Public Property FileExtensionOfAssessmentFile() As String
        Get
            Return settingsFileExtension
        End Get
        Set(value As String)
            settingsFileExtension = value

        End Set
    End Property

    Public Property NotApplicableField() As String
        Get
            Return settingsNotApplField
        End Get
        Set(value As String)
            settingsNotApplField = value

        End Set
    End Property

    Public Property NotAppraisableField() As String
        Get
            Return settingsNotAppraisableField
        End Get
        Set(value As String)
            settingsNotAppraisableField = value

        End Set
    End Property

    Public Property NotClearField() As String
        Get
            Return settingsNotClearField
        End Get
        Set(value As String)
            settingsNotClearField = value

        End Set
    End Property

    Public Property Sliders() As Sliders
        Get
            Return settingsSliders
        End Get
        Set(value As Sliders)
            settingsSliders = value

        End Set
    End Property

    Public Property RatingScales() As RatingScales
        Get
            Return settingsRatingScales
        End Get
        Set(value As RatingScales)
            settingsRatingScales = value

        End Set
    End Property

    Public Property LowerCLsThreshold() As String
        Get
            Return settingsLowerCL
        End Get
        Set(value As String)
            settingsLowerCL = value

        End Set
    End Property

    Public Property ReachedCLMinimumThreshold() As String
        Get
            Return settingsreachedCL
        End Get
        Set(value As String)
            settingsreachedCL = value

        End Set
    End Property

    Public Property Checksum() As String Implements IAssessmentPart.Checksum
        Get
            Return settingsChecksum
        End Get
        Set(value As String)
            settingsChecksum = value

        End Set
    End Property

    Public Property ProcessTypeList() As ProcessTypeList
        Get
            Return Me.pProcessTypeList
        End Get
        Set(ByVal Value As ProcessTypeList)
            Me.pProcessTypeList = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the text as stored; the class attaches no meaning to particular values.
    ''' </summary>
    Public Property OwnModelEnabled() As String
        Get
            Return Me.pOwnModelEnabled
        End Get
        Set(ByVal Value As String)
            Me.pOwnModelEnabled = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer setting with no range check, so zero or negative values are kept as given.
    ''' </summary>
    Private pReservedProcessAttributes As Integer
    Public Property ReservedProcessAttributes() As Integer
        Get
            Return Me.pReservedProcessAttributes
        End Get
        Set(ByVal Value As Integer)
            Me.pReservedProcessAttributes = Value
        End Set
    End Property

    ''' <summary>
    ''' From here on, fields are declared next to their properties rather than with the fields at
    ''' the top of the class.
    ''' </summary>
    Private pOptionalTextField As String
    Public Property OptionalTextField() As String
        Get
            Return Me.pOptionalTextField
        End Get
        Set(ByVal Value As String)
            Me.pOptionalTextField = Value
        End Set
    End Property

    ''' <summary>
    ''' The members from here on match the seven interface members in FixTexts one for one and
    ''' satisfy IAssessmentPart.
    ''' </summary>
    Private pSynEditCurrentVersion As String
    Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
        Get
            Return pSynEditCurrentVersion
        End Get
        Set(ByVal value As String)
            pSynEditCurrentVersion = value
        End Set
    End Property

    Private pSynEditMinVersion As String
    Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
        Get
            Return pSynEditMinVersion
        End Get
        Set(ByVal value As String)
            pSynEditMinVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Version strings are stored unparsed; comparing them is left to callers.
    ''' </summary>
    Private pMinToolVersion As String
    Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
        Get
            Return Me.pMinToolVersion
        End Get
        Set(ByVal Value As String)
            Me.pMinToolVersion = Value
        End Set
    End Property

    Private pToolAssemblyName As String
    Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
        Get
            Return Me.pToolAssemblyName
        End Get
        Set(ByVal Value As String)
            Me.pToolAssemblyName = Value
        End Set
    End Property

    Private pTORRELIOIssueVersion As String
    Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
        Get
            Return Me.pTORRELIOIssueVersion
        End Get
        Set(ByVal Value As String)
            Me.pTORRELIOIssueVersion = Value
        End Set
    End Property

    Private pTORRELIOIssueDate As String
    Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
        Get
            Return Me.pTORRELIOIssueDate
        End Get
        Set(ByVal Value As String)
            Me.pTORRELIOIssueDate = Value
        End Set
    End Property

    ''' <summary>
    ''' An Integer, unlike the issue version and issue date above it, which are strings.
    ''' </summary>
    Private pTORRELIOIssueRevNumber As Integer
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
