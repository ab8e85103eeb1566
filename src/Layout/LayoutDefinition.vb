' Holds one layout definition: an id, a dictionary of AreaLayout objects keyed by string, and the
' revision, checksum and version metadata that IAssessmentPart requires. Every member is a plain
' get/set pair over a private field, so nothing here computes a value, validates it or keeps it in
' step with another. Reference fields, AreaLayoutList among them, start as Nothing and integers
' start at 0 until assigned.
Imports Torrelio.QuestTool.Assessment.Base

Namespace Layout
    ''' <summary> This module contains all classes and functions responsible for storing Layout.</summary>

#Region " CLASS LayoutDefinition "


    ''' <summary>
    ''' LayoutDefinition: defined Layouts, see LayoutArea
    ''' </summary>
    <CLSCompliant(True)> Public Class LayoutDefinition
        Implements IAssessmentPart

        ''' <summary>
        ''' Each field backs exactly one property below, and no constructor sets any of them.
        ''' </summary>
        Private layoutDefId As String
        ''' <summary>
        ''' Stays Nothing until assigned, so code that reads AreaLayoutList must allow for that or
        ''' set it first.
        ''' </summary>
        Private layoutDefList As AreaLayoutDictionary
        Private layoutDefChecksum As String
        ''' <summary>
        ''' There are three separate revision counters, and nothing here increments them or ties
        ''' RevNumber to the other two.
        ''' </summary>
        Private layoutDefRevNumber As Integer
        Private layoutDefRevTexts As Integer
        Private layoutDefRevStructure As Integer
        Private pSynEditCurrentVersion As String
        Private pSynEditMinVersion As String
        Private pMinToolVersion As String
        Private pToolAssemblyName As String
        Private pTORRELIOIssueVersion As String
        ''' <summary>
        ''' Stored as a string, with no date parsing or format check here.
        ''' </summary>
        Private pTORRELIOIssueDate As String
        Private pTORRELIOIssueRevNumber As Integer

        Public Property LayoutDefinitionId() As String
            Get
                Return Me.layoutDefId
            End Get
            Set(ByVal Value As String)
                Me.layoutDefId = Value
            End Set
        End Property
        ''' <summary>
        ''' Implements IAssessmentPart, so callers working through that interface read and write
        ''' this same field.
        ''' </summary>
        Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
            Get
                Return Me.layoutDefRevNumber
            End Get
            Set(ByVal Value As Integer)
                Me.layoutDefRevNumber = Value
            End Set
        End Property
        Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
            Get
                Return Me.layoutDefRevTexts
            End Get
            Set(ByVal Value As Integer)
                Me.layoutDefRevTexts = Value
            End Set
        End Property
        Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
            Get
                Return Me.layoutDefRevStructure
            End Get
            Set(ByVal Value As Integer)
                Me.layoutDefRevStructure = Value
            End Set
        End Property

        Public Property AreaLayoutList() As AreaLayoutDictionary
            Get
                Return Me.layoutDefList
            End Get
            Set(ByVal Value As AreaLayoutDictionary)
                Me.layoutDefList = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given, and this class never computes the checksum or checks it against its
        ''' contents.
        ''' </summary>
        Public Property Checksum() As String Implements IAssessmentPart.Checksum
            Get
                Return Me.layoutDefChecksum
            End Get
            Set(ByVal Value As String)
                Me.layoutDefChecksum = Value
            End Set
        End Property
        ''' <summary>
        ''' Version values are kept as strings and are never parsed or compared here.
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
        ''' <summary>
        ''' An integer apart from the string TORRELIOIssueVersion, and the two are not linked here.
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
#End Region

End Namespace
