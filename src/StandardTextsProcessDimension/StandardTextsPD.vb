' Root data object of the process-dimension standard texts, exposed through IAssessmentPart. It
' aggregates the processes, hierarchies, hierarchy levels, equivalent staging list, GQuestions,
' popup types, deleted processes and language-dependent name and description, together with
' revision, checksum and version strings. Every property is a plain get/set over a private field
' with no checks, so keeping values consistent is left to the caller. Only DeletedProcesses is
' created by the constructor; every other reference is Nothing until assigned.
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Assessment.Languages


Namespace StandardTextsProcessDimension
    <CLSCompliant(True)> Public Class StandardTextsPD : Implements IAssessmentPart

        ''' <summary>
        ''' Creating the deleted-processes dictionary up front lets callers add to DeletedProcesses
        ''' without a Nothing check; the other collections have no such guarantee.
        ''' </summary>
        Public Sub New()
            STPDDeletedProcesses = New DeletedProcessesDictionary()
        End Sub

#Region " Properties for IAssessmentPart "

        ''' <summary>
        ''' Identifier of this part; not an IAssessmentPart member despite the region name, and not
        ''' checked for uniqueness here.
        ''' </summary>
        Public Property StdTextsPDId() As String
            Get
                Return STPDId
            End Get
            Set(ByVal Value As String)
                STPDId = Value
            End Set
        End Property

        ''' <summary>
        ''' Three revision counters are kept: RevNumber, RevNumberTextsChanged and
        ''' RevNumberStructureChanged. Each is stored as given; nothing here increments one when
        ''' another changes.
        ''' </summary>
        Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
            Get
                Return STPDRevNumber
            End Get
            Set(ByVal Value As Integer)
                STPDRevNumber = Value
            End Set
        End Property

        Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
            Get
                Return STPDRevTexts
            End Get
            Set(ByVal Value As Integer)
                STPDRevTexts = Value
            End Set
        End Property

        Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
            Get
                Return STPDRevStructure
            End Get
            Set(ByVal Value As Integer)
                STPDRevStructure = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; nothing here checks StandardName or StandardDescription against it.
        ''' </summary>
        Public Property ContainedLanguages() As ContainedLanguages
            Get
                Return STPDContainedLangs
            End Get
            Set(ByVal Value As ContainedLanguages)
                STPDContainedLangs = Value
            End Set
        End Property

        ''' <summary>
        ''' Language-dependent texts, Nothing until assigned, like StandardDescription below.
        ''' </summary>
        Public Property StandardName() As LanguageDependentTextsDictionary
            Get
                Return STPDStandardName
            End Get
            Set(ByVal Value As LanguageDependentTextsDictionary)
                STPDStandardName = Value
            End Set
        End Property

        Public Property StandardDescription() As LanguageDependentTextsDictionary
            Get
                Return STPDStandardDescription
            End Get
            Set(ByVal Value As LanguageDependentTextsDictionary)
                STPDStandardDescription = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given and Nothing until assigned.
        ''' </summary>
        Public Property GuiDependentStrings() As GuiDependentStrings
            Get
                Return STPDGuidependentStrings
            End Get
            Set(ByVal Value As GuiDependentStrings)
                STPDGuidependentStrings = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the HierarchyLevelList wrapper, not its inner ArrayList; callers reach the
        ''' levels through its HierarchyLevel property, which may itself be Nothing.
        ''' </summary>
        Public Property HierarchyLevelList() As HierarchyLevelList
            Get
                Return STPDHierarchyLevels
            End Get
            Set(ByVal Value As HierarchyLevelList)
                STPDHierarchyLevels = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; nothing here checks it against HierarchyLevelList.
        ''' </summary>
        Public Property HierarchiesList() As HierarchiesList
            Get
                Return STPDHierarchies
            End Get
            Set(ByVal Value As HierarchiesList)
                STPDHierarchies = Value
            End Set
        End Property

        Public Property EquivalentStagingList() As EquivalentStagingList
            Get
                Return STPDEquvalentStagingList
            End Get
            Set(ByVal Value As EquivalentStagingList)
                STPDEquvalentStagingList = Value
            End Set
        End Property

        ''' <summary>
        ''' Dictionary of Process values keyed by string; ProcessesDictionary writes them in sorted
        ''' key order, so saved output does not depend on hashtable order.
        ''' </summary>
        Public Property Processes() As ProcessesDictionary
            Get
                Return STPDProcesses
            End Get
            Set(ByVal Value As ProcessesDictionary)
                STPDProcesses = Value
            End Set
        End Property

        ''' <summary>
        ''' The popup types come from the QuestPopups namespace and are stored as given.
        ''' </summary>
        Public Property PopupTypesList() As QuestPopups.PopupTypesList
            Get
                Return STPDPopupTypesList
            End Get
            Set(ByVal Value As QuestPopups.PopupTypesList)
                STPDPopupTypesList = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; no checksum is computed or verified in this class.
        ''' </summary>
        Public Property Checksum() As String Implements IAssessmentPart.Checksum
            Get
                Return STPDChecksum
            End Get
            Set(ByVal Value As String)
                STPDChecksum = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing until assigned, like every collection here except DeletedProcesses.
        ''' </summary>
        Public Property GQuestions() As GQuestionsDictionary
            Get
                Return STPDGQuestions
            End Get
            Set(ByVal Value As GQuestionsDictionary)
                STPDGQuestions = Value
            End Set
        End Property

        ''' <summary>
        ''' The setter replaces the dictionary the constructor created, and assigning Nothing here
        ''' removes the guarantee that it exists.
        ''' </summary>
        Public Property DeletedProcesses() As DeletedProcessesDictionary
            Get
                Return STPDDeletedProcesses
            End Get
            Set(ByVal Value As DeletedProcessesDictionary)
                STPDDeletedProcesses = Value
            End Set
        End Property

        ''' <summary>
        ''' Kept as text; nothing here advances it when processes are added.
        ''' </summary>
        Public Property NextProcessIdForSynEdit() As String
            Get
                Return STPDNextProcessIdForSynEdit
            End Get
            Set(ByVal Value As String)
                STPDNextProcessIdForSynEdit = Value
            End Set
        End Property

        ''' <summary>
        ''' SynEditCurrentVersion, SynEditMinVersion, MinToolVersion and ToolAssemblyName are
        ''' free-text strings; no version format is parsed or compared in this class.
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

        ''' <summary>
        ''' TORRELIOIssueVersion and TORRELIOIssueDate are strings, while TORRELIOIssueRevNumber is
        ''' an Integer that starts at 0.
        ''' </summary>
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

        Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
            Get
                Return Me.pTORRELIOIssueRevNumber
            End Get
            Set(ByVal Value As Integer)
                Me.pTORRELIOIssueRevNumber = Value
            End Set
        End Property

#End Region

#Region " Data Members for IAssessmentPart "

        ''' <summary>
        ''' Backing fields for the properties above; reference fields start as Nothing and Integer
        ''' fields as 0.
        ''' </summary>
        Private STPDId As String
        Private STPDContainedLangs As ContainedLanguages
        Private STPDStandardName As LanguageDependentTextsDictionary
        Private STPDStandardDescription As LanguageDependentTextsDictionary
        Private STPDGuidependentStrings As GuiDependentStrings
        Private STPDProcesses As ProcessesDictionary

        Private STPDGQuestions As GQuestionsDictionary
        Private STPDHierarchies As HierarchiesList
        Private STPDEquvalentStagingList As EquivalentStagingList
        Private STPDChecksum As String
        Private STPDRevNumber As Integer
        Private STPDRevTexts As Integer
        Private STPDRevStructure As Integer

        Private STPDHierarchyLevels As HierarchyLevelList

        ''' <summary>
        ''' The only field initialized in the constructor.
        ''' </summary>
        Private STPDDeletedProcesses As DeletedProcessesDictionary
        Private STPDNextProcessIdForSynEdit As String
        Private STPDPopupTypesList As QuestPopups.PopupTypesList

        ''' <summary>
        ''' Backing fields for the version and issue properties; none is set in the constructor.
        ''' </summary>
        Private pSynEditCurrentVersion As String
        Private pSynEditMinVersion As String
        Private pMinToolVersion As String
        Private pToolAssemblyName As String
        Private pTORRELIOIssueVersion As String
        Private pTORRELIOIssueDate As String
        Private pTORRELIOIssueRevNumber As Integer

#End Region

    End Class
End Namespace
