' Holds one predefined value of a user field as a LanguageDependentTextsDictionary of its text per
' language; the dictionary is Nothing until assigned.
Imports Torrelio.QuestTool.Assessment.Languages

Namespace UserFieldDefinitions
    Public Class PredefinedValue
        Private PDValue As LanguageDependentTextsDictionary

        'Constructor
        Public Sub New()
        End Sub

        Public Property PredefinedText() As LanguageDependentTextsDictionary
            Get
                Return Me.PDValue
            End Get
            Set(ByVal Value As LanguageDependentTextsDictionary)
                Me.PDValue = Value
            End Set
        End Property

    End Class
End Namespace
