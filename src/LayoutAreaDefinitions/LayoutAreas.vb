' Bundles one set of layout areas, held in a LayoutAreaDictionary, with the identifier, revision
' counters, checksum and version strings that IAssessmentPart requires. It is a plain holder:
' every property only reads or writes its backing field. Nothing here computes the checksum,
' raises a revision or compares versions. When XmlSerializer writes it, each public property
' becomes an element of the same name, and the dictionary's content comes from its own WriteXml.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Xml.Serialization

Namespace LayoutAreaDefinitions
#Region "LayoutAreas"
    <CLSCompliant(True)> _
    Public Class LayoutAreas
        Implements IAssessmentPart


        Public Property LayoutAreasId() As String
            Get
                Return lasId
            End Get
            Set(ByVal value As String)
                lasId = value
            End Set
        End Property
        ''' <summary>
        ''' RevNumber, RevNumberTextsChanged and RevNumberStructureChanged are three independent
        ''' counters. Each starts at 0 and changes only through its setter, so any rule linking them
        ''' lives with the callers.
        ''' </summary>
        Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
            Get
                Return lasRevNr
            End Get
            Set(ByVal value As Integer)
                lasRevNr = value
            End Set
        End Property
        Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
            Get
                Return lasRevTxts
            End Get
            Set(ByVal value As Integer)
                lasRevTxts = value
            End Set
        End Property
        Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
            Get
                Return lasRevStructure
            End Get
            Set(ByVal value As Integer)
                lasRevStructure = value
            End Set
        End Property

        ''' <summary>
        ''' A null dictionary is left out of the XML. On reading, XmlSerializer creates a new
        ''' LayoutAreaDictionary, fills it through ReadXml, and hands that instance to this setter.
        ''' </summary>
        Public Property LayoutAreaDictionary() As LayoutAreaDictionary
            Get
                Return lasAreaDictionary
            End Get
            Set(ByVal value As LayoutAreaDictionary)
                lasAreaDictionary = value
            End Set
        End Property
        ''' <summary>
        ''' The checksum is stored as given; nothing here recalculates it or checks it against the
        ''' dictionary's content.
        ''' </summary>
        Public Property Checksum() As String Implements IAssessmentPart.Checksum
            Get
                Return lasChecksum
            End Get
            Set(ByVal value As String)
                lasChecksum = value
            End Set
        End Property

        ''' <summary>
        ''' String fields start as Nothing and are then omitted from the XML. Integer fields start
        ''' at 0 and are always written, so an unset revision saves and reloads as 0.
        ''' </summary>
        Private lasId As String
        Private lasAreaDictionary As LayoutAreaDictionary
        Private lasChecksum As String
        Private lasRevNr As Integer
        Private lasRevTxts As Integer
        Private lasRevStructure As Integer


        Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
            Get
                Return Me.pSynEditCurrentVersion
            End Get
            Set(ByVal value As String)
                Me.pSynEditCurrentVersion = value
            End Set
        End Property
        Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
            Get
                Return Me.pSynEditMinVersion
            End Get
            Set(ByVal value As String)
                Me.pSynEditMinVersion = value
            End Set
        End Property
        Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
            Get
                Return Me.pMinToolVersion
            End Get
            Set(ByVal AsnMinToolVersion As String)
                Me.pMinToolVersion = AsnMinToolVersion
            End Set
        End Property
        Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
            Get
                Return Me.pToolAssemblyName
            End Get
            Set(ByVal AsnToolAssemblyName As String)
                Me.pToolAssemblyName = AsnToolAssemblyName
            End Set
        End Property
        Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
            Get
                Return Me.pTORRELIOIssueVersion
            End Get
            Set(ByVal AsnTORRELIOIssueVersion As String)
                Me.pTORRELIOIssueVersion = AsnTORRELIOIssueVersion
            End Set
        End Property
        ''' <summary>
        ''' Held as a String, so no date parsing or format check happens here.
        ''' </summary>
        Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
            Get
                Return Me.pTORRELIOIssueDate
            End Get
            Set(ByVal AsnTORRELIOIssueDate As String)
                Me.pTORRELIOIssueDate = AsnTORRELIOIssueDate
            End Set
        End Property
        ''' <summary>
        ''' A document without this element leaves the field at its default of 0 after loading.
        ''' </summary>
        Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
            Get
                Return Me.pTORRELIOIssueRevNumber
            End Get
            Set(ByVal AsnTORRELIOIssueRevNumber As Integer)
                Me.pTORRELIOIssueRevNumber = AsnTORRELIOIssueRevNumber
            End Set
        End Property

        Private pSynEditCurrentVersion As String
        Private pSynEditMinVersion As String
        Private pMinToolVersion As String
        Private pToolAssemblyName As String
        Private pTORRELIOIssueVersion As String
        Private pTORRELIOIssueDate As String
        Private pTORRELIOIssueRevNumber As Integer


    End Class
#End Region
End Namespace
