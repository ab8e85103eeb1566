' Represents the fixed-texts part of an assessment: a FixTextsDictionary of texts, a popups list
' and the languages the part contains. It also carries the revision, checksum and version data
' that IAssessmentPart requires. GlobalAssessmentSettings implements the same interface with the
' same data members, so callers can read both parts through IAssessmentPart. Every property only
' stores and returns its backing field. Nothing here computes the checksum, raises a revision
' number or checks versions.
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Assessment.Languages
Imports Torrelio.QuestTool.Assessment.QuestPopups
Imports Torrelio.QuestTool.Assessment.GlobalSettings

Namespace FixTexts02
<CLSCompliant(True)> _
Public Class FixTexts

    Implements IAssessmentPart

    Private fixTxtId As String
    Private fixTxtContainedLangs As Languages.ContainedLanguages
    Private fixTxtFixtxts As FixTextsDictionary
    Private fixTxtPopups As PopupsList
    ''' <summary>
    ''' Stored as given; no code in this class computes it or checks it against the content.
    ''' </summary>
    Private fixTxtChecksum As String
    ''' <summary>
    ''' Three separate revision counters; setting one does not change the others.
    ''' </summary>
    Private fixTxtRevNr As Integer
    Private fixTxtRevTxts As Integer
    Private fixTxtRevStructure As Integer
    Private pSynEditCurrentVersion As String
    Private pSynEditMinVersion As String
    ''' <summary>
    ''' Version values are plain strings, so no format or ordering is enforced here.
    ''' </summary>
    Private pMinToolVersion As String
    Private pToolAssemblyName As String
    Private pTORRELIOIssueVersion As String
    Private pTORRELIOIssueDate As String
    ''' <summary>
    ''' The issue revision is an Integer, while the issue version and issue date are strings.
    ''' </summary>
    Private pTORRELIOIssueRevNumber As Integer


    ''' <summary>
    ''' FixTextsId, ContainedLanguages, FixTextsList and PopupsList are the members that lie outside
    ''' IAssessmentPart.
    ''' </summary>
    Public Property FixTextsId() As String
        Get
            Return fixTxtId
        End Get
        Set(value As String)
            fixTxtId = value

        End Set
    End Property

    ''' <summary>
    ''' The setters accept any value, including zero or negative numbers, without a check.
    ''' </summary>
    Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
        Get
            Return fixTxtRevNr
        End Get
        Set(value As Integer)
            fixTxtRevNr = value

        End Set
    End Property

    Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
        Get
            Return fixTxtRevTxts
        End Get
        Set(value As Integer)
            fixTxtRevTxts = value

        End Set
    End Property

    Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
        Get
            Return fixTxtRevStructure
        End Get
        Set(value As Integer)
            fixTxtRevStructure = value

        End Set
    End Property

    ''' <summary>
    ''' Kept separately from GlobalAssessmentSettings.ContainedLanguages; nothing here keeps the two
    ''' in step.
    ''' </summary>
    Public Property ContainedLanguages() As ContainedLanguages
        Get
            Return fixTxtContainedLangs
        End Get
        Set(value As ContainedLanguages)
            fixTxtContainedLangs = value

        End Set
    End Property

    ''' <summary>
    ''' On write, FixTextsDictionary emits its entries sorted by key. On read, its ReadXml inserts
    ''' each entry with Add rather than the indexer.
    ''' </summary>
    Public Property FixTextsList() As FixTextsDictionary
        Get
            Return fixTxtFixtxts
        End Get
        Set(value As FixTextsDictionary)
            fixTxtFixtxts = value

        End Set
    End Property

    Public Property PopupsList() As PopupsList
        Get
            Return fixTxtPopups
        End Get
        Set(value As PopupsList)
            fixTxtPopups = value

        End Set
    End Property

    Public Property Checksum() As String Implements IAssessmentPart.Checksum
        Get
            Return fixTxtChecksum
        End Get
        Set(value As String)
            fixTxtChecksum = value

        End Set
    End Property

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
            Return Me.pMinToolVersion
        End Get
        Set(ByVal Value As String)
            Me.pMinToolVersion = Value
        End Set
    End Property

    Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
        Get
            Return Me.pToolAssemblyName
        End Get
        Set(ByVal Value As String)
            Me.pToolAssemblyName = Value
        End Set
    End Property

    ''' <summary>
    ''' The issue version, date and revision number are only stored; nothing here ties them to the
    ''' other revision counters.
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
End Class
End Namespace
