' Describes a text by id, popup id and popup type with a language-dependent text dictionary, plus
' a public key/value entry class that lets SpecificTextsDictionary write each SpecificText as its
' own XML element.
Namespace StandardTextsCapabilityDimension

    Public Class SpecificText
        Private specificTxtId As String
        Private specificPopUpId As String
        Private specificPopupType As String
        ''' <summary>
        ''' Holds the translations of this text; it stays Nothing until assigned, because nothing
        ''' here creates it.
        ''' </summary>
        Private specificTextText As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary

        Public Property SpecificTextId() As String
            Get
                Return specificTxtId
            End Get
            Set(ByVal Value As String)
                specificTxtId = Value
            End Set
        End Property
        Public Property PopUpId() As String
            Get
                Return specificPopUpId
            End Get
            Set(ByVal Value As String)
                specificPopUpId = Value
            End Set
        End Property
        Public Property PopupType() As String
            Get
                Return specificPopupType
            End Get
            Set(ByVal Value As String)
                specificPopupType = Value
            End Set
        End Property
        Public Property SpecificTextValue() As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary
            Get
                Return specificTextText
            End Get
            Set(ByVal Value As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary)
                specificTextText = Value
            End Set
        End Property
    End Class

    'ListEntries must be public to hasbe serialised
    Public Class SpecificTextsListEntry

        ''' <summary>
        ''' Key is the dictionary key the value was stored under; SpecificTextsDictionary fills both
        ''' on write and adds them back on read, and the XmlSerializer needs these public read/write
        ''' properties and the implicit parameterless constructor.
        ''' </summary>
        Private ListEntryKey As String
        Private ListEntryValue As SpecificText

        Public Property Key() As String
            Get
                Return Me.ListEntryKey
            End Get
            Set(ByVal Value As String)
                ListEntryKey = Value
            End Set
        End Property


        Public Property Value() As SpecificText
            Get
                Return Me.ListEntryValue
            End Get
            Set(ByVal Value As SpecificText)
                Me.ListEntryValue = Value
            End Set
        End Property


    End Class

End Namespace
