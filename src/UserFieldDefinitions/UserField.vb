' Describes one user-defined field: its name, type, area, first-click behavior, multiline flag,
' predefined values and language-dependent tooltip. UserFieldsDictionary stores these as values
' keyed by string and serializes each through UserFieldsListEntry; all properties are plain
' get/set with no checks.
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Assessment.Languages

Namespace UserFieldDefinitions
    <CLSCompliant(True)> Public Class UserField

        Private UFName As String
        ''' <summary>
        ''' Type and BelongsToArea are free text; no allowed values are enforced here.
        ''' </summary>
        Private UFTyp As String
        Private UFBelongsToArea As String
        ''' <summary>
        ''' Backs FirstTimeClickBehavior; stored as text.
        ''' </summary>
        Private UFClickBehavior As String
        ''' <summary>
        ''' Backs MoreLines; False until set.
        ''' </summary>
        Private UFMultiline As Boolean
        ''' <summary>
        ''' Nothing until assigned, so a field without predefined values may have no list at all
        ''' rather than an empty one.
        ''' </summary>
        Private UFPredefValues As PredefinedValuesList
        Private UFTooltip As LanguageDependentTextsDictionary

        'Constructor
        Public Sub New()
        End Sub

        Public Property Name() As String
            Get
                Return Me.UFName
            End Get
            Set(ByVal Value As String)
                Me.UFName = Value
            End Set
        End Property

        Public Property Type() As String
            Get
                Return Me.UFTyp
            End Get
            Set(ByVal Value As String)
                Me.UFTyp = Value
            End Set
        End Property

        Public Property BelongsToArea() As String
            Get
                Return Me.UFBelongsToArea
            End Get
            Set(ByVal Value As String)
                Me.UFBelongsToArea = Value
            End Set
        End Property

        Public Property PredefinedValuesList() As PredefinedValuesList
            Get
                Return Me.UFPredefValues
            End Get
            Set(ByVal Value As PredefinedValuesList)
                Me.UFPredefValues = Value
            End Set
        End Property

        Public Property FirstTimeClickBehavior() As String
            Get
                Return Me.UFClickBehavior
            End Get
            Set(ByVal Value As String)
                Me.UFClickBehavior = Value
            End Set
        End Property

        ''' <summary>
        ''' Exposed as MoreLines although the field is UFMultiline; renaming the field changes
        ''' nothing outside, but renaming the property changes the element name XmlSerializer writes
        ''' through UserFieldsListEntry.
        ''' </summary>
        Public Property MoreLines() As Boolean
            Get
                Return Me.UFMultiline
            End Get
            Set(ByVal Value As Boolean)
                Me.UFMultiline = Value
            End Set
        End Property

        Public Property Tooltip() As LanguageDependentTextsDictionary
            Get
                Return Me.UFTooltip
            End Get
            Set(ByVal Value As LanguageDependentTextsDictionary)
                Me.UFTooltip = Value
            End Set
        End Property

    End Class
End Namespace
