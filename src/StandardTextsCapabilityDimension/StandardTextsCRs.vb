' Models process attributes as a two-level tree: a ProcessAttrib owns a dictionary of
' ProcessAttribObject values keyed by string. Each ProcessAttribObject carries its own
' SpecificTextsDictionary, and the attribute holds one of its own as well. Both classes only store
' values. When serialized, each public property becomes an element, and the dictionaries write
' their own content.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Xml.Serialization

Namespace StandardTextsCapabilityDimension

#Region "ProcessAttrib (derived from CR)"
    Public Class ProcessAttrib

        Public Property ProcessAttribId() As String
            Get
                Return ProcessAttId
            End Get
            Set(ByVal value As String)
                ProcessAttId = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a String, so a value such as "1.2" is stored exactly as written, and no numeric
        ''' check or ordering happens here.
        ''' </summary>
        Public Property ProcessAttribNumber() As String
            Get
                Return ProcessAttNumber
            End Get
            Set(ByVal value As String)
                ProcessAttNumber = value
            End Set
        End Property
        ''' <summary>
        ''' This revision number belongs to the attribute alone. It is not part of IAssessmentPart,
        ''' and nothing here changes it.
        ''' </summary>
        Public Property RevNumber() As Integer
            Get
                Return ProcessAttRevNr
            End Get
            Set(ByVal value As Integer)
                ProcessAttRevNr = value
            End Set
        End Property
        Public Property Belongs2slider() As String
            Get
                Return ProcessAttBelongs2slider
            End Get
            Set(ByVal value As String)
                ProcessAttBelongs2slider = value
            End Set
        End Property
        Public Property SpecificTextsAnyCD() As SpecificTextsDictionary
            Get
                Return ProcessAttTextsAnyCD
            End Get
            Set(ByVal value As SpecificTextsDictionary)
                ProcessAttTextsAnyCD = value
            End Set
        End Property
        ''' <summary>
        ''' The keys of this dictionary are set by whoever adds entries; nothing keeps a key equal
        ''' to the object's ProcessAttribObjectId.
        ''' </summary>
        Public Property ProcessAttribObjects() As ProcessAttribObjectsDictionary
            Get
                Return ProcessAttObjects
            End Get
            Set(ByVal value As ProcessAttribObjectsDictionary)
                ProcessAttObjects = value
            End Set
        End Property


        Private ProcessAttId As String
        Private ProcessAttRevNr As Integer
        Private ProcessAttTextsAnyCD As SpecificTextsDictionary
        Private ProcessAttObjects As ProcessAttribObjectsDictionary
        Private ProcessAttNumber As String
        Private ProcessAttBelongs2slider As String

    End Class
#End Region

#Region "ProcessAttribObject (derived from CRobj)"

    Public Class ProcessAttribObject

        Public Property ProcessAttribObjectId() As String
            Get
                Return PAobjId
            End Get
            Set(ByVal value As String)
                PAobjId = value
            End Set
        End Property
        Public Property ProcessAttribObjectNumber() As String
            Get
                Return PAobjNumber
            End Get
            Set(ByVal value As String)
                PAobjNumber = value
            End Set
        End Property
        ''' <summary>
        ''' Kept as a plain string; no lookup against layout areas happens here.
        ''' </summary>
        Public Property AreaLayoutId() As String
            Get
                Return PAobjAreaLyoutId
            End Get
            Set(ByVal value As String)
                PAobjAreaLyoutId = value
            End Set
        End Property
        Public Property RevNumber() As Integer
            Get
                Return PAobjRevNr
            End Get
            Set(ByVal value As Integer)
                PAobjRevNr = value
            End Set
        End Property
        ''' <summary>
        ''' Each object owns its own texts dictionary, separate from the attribute's
        ''' SpecificTextsAnyCD.
        ''' </summary>
        Public Property SpecificTexts() As SpecificTextsDictionary
            Get
                Return PAobjSpecificTexts
            End Get
            Set(ByVal value As SpecificTextsDictionary)
                PAobjSpecificTexts = value
            End Set
        End Property


        Private PAobjId As String
        Private PAobjAreaLyoutId As String
        Private PAobjRevNr As Integer
        Private PAobjSpecificTexts As SpecificTextsDictionary
        Private PAobjNumber As String

    End Class
#End Region

End Namespace
