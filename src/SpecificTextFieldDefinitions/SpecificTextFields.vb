' Bundles a set of specific text fields, held in a SpecificTextFieldsDictionary, with an
' identifier, revision counters, a checksum and the version strings that IAssessmentPart requires.
' Every property only reads or writes its backing field. Nothing here computes the checksum,
' raises a revision or checks versions. Under XmlSerializer each public property becomes an
' element of the same name, and the dictionary writes its own content sorted by key.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Xml.Serialization

Namespace SpecificTextFieldDefinitions
#Region "SpecificTextFields"
    <CLSCompliant(True)> _
    Public Class SpecificTextFields
        Implements IAssessmentPart


        Public Property SpecificTextFieldsId() As String
            Get
                Return STFieldsId
            End Get
            Set(ByVal value As String)
                STFieldsId = value
            End Set
        End Property
        ''' <summary>
        ''' The three revision numbers are independent integers starting at 0; any rule tying them
        ''' together belongs to callers.
        ''' </summary>
        Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
            Get
                Return STFieldsRevNumber
            End Get
            Set(ByVal value As Integer)
                STFieldsRevNumber = value
            End Set
        End Property
        Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
            Get
                Return STFieldsRevTexts
            End Get
            Set(ByVal value As Integer)
                STFieldsRevTexts = value
            End Set
        End Property
        Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
            Get
                Return STFieldsRevStructure
            End Get
            Set(ByVal value As Integer)
                STFieldsRevStructure = value
            End Set
        End Property

        ''' <summary>
        ''' The property name differs from its type, so the XML element is named
        ''' SpecificTextFieldsList. A null value is omitted, and on reading a fresh dictionary is
        ''' filled through its ReadXml and assigned here.
        ''' </summary>
        Public Property SpecificTextFieldsList() As SpecificTextFieldsDictionary
            Get
                Return STFieldsTextFields
            End Get
            Set(ByVal value As SpecificTextFieldsDictionary)
                STFieldsTextFields = value
            End Set
        End Property
        ''' <summary>
        ''' Stored as given; it is not recalculated from the fields.
        ''' </summary>
        Public Property Checksum() As String Implements IAssessmentPart.Checksum
            Get
                Return STFieldsChecksum
            End Get
            Set(ByVal value As String)
                STFieldsChecksum = value
            End Set
        End Property

        ''' <summary>
        ''' The dictionary reference starts as Nothing, so a new instance holds no table until one
        ''' is assigned.
        ''' </summary>
        Private STFieldsTextFields As SpecificTextFieldsDictionary
        Private STFieldsId As String
        Private STFieldsChecksum As String
        Private STFieldsRevNumber As Integer
        Private STFieldsRevTexts As Integer
        Private STFieldsRevStructure As Integer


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
            Set(ByVal value As String)
                Me.pMinToolVersion = value
            End Set
        End Property
        Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
            Get
                Return Me.pToolAssemblyName
            End Get
            Set(ByVal value As String)
                Me.pToolAssemblyName = value
            End Set
        End Property
        Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
            Get
                Return Me.pTORRELIOIssueVersion
            End Get
            Set(ByVal value As String)
                Me.pTORRELIOIssueVersion = value
            End Set
        End Property
        ''' <summary>
        ''' A plain String: no date parsing or format check happens here.
        ''' </summary>
        Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
            Get
                Return Me.pTORRELIOIssueDate
            End Get
            Set(ByVal value As String)
                Me.pTORRELIOIssueDate = value
            End Set
        End Property
        ''' <summary>
        ''' Integers are always written, so an unset value saves as 0.
        ''' </summary>
        Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
            Get
                Return Me.pTORRELIOIssueRevNumber
            End Get
            Set(ByVal value As Integer)
                Me.pTORRELIOIssueRevNumber = value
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
