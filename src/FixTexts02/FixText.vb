' Holds one fixed text: a name, its language-dependent value, and two string settings,
' ShownInPrepare and Type. FixTextsDictionary stores these under string keys. Each one is wrapped
' in a FixTextListEntry when it is written to or read from XML.
Imports Torrelio.QuestTool.Assessment.Languages

Namespace FixTexts02
Public Class FixText

    Private fixTxtName As String

    Public Property Name() As String
        Get
            Return fixTxtName
        End Get
        Set(value As String)
            fixTxtName = value
        End Set
    End Property

    Private fixTxtValue As LanguageDependentTextsDictionary
    Public Property FixTextValue() As LanguageDependentTextsDictionary
        Get
            Return fixTxtValue
        End Get
        Set(value As LanguageDependentTextsDictionary)
            fixTxtValue = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as a string rather than a Boolean, so whatever text the XML holds passes through
    ''' unchanged.
    ''' </summary>
    Private fixTxtInPerpare As String
    Public Property ShownInPrepare() As String
        Get
            Return fixTxtInPerpare
        End Get
        Set(value As String)
            fixTxtInPerpare = value
        End Set
    End Property

    Private fixTxtTyp As String
    Public Property Type() As String
        Get
            Return fixTxtTyp
        End Get
        Set(value As String)
            fixTxtTyp = value
        End Set
    End Property

End Class
End Namespace
