' Names one process type: a string id and its name in each language, stored in a
' LanguageDependentTextsDictionary keyed by language. Both properties only store and return their
' fields, and no check ties the id to the names.
Imports Torrelio.QuestTool.Assessment.Languages

Namespace GlobalSettings
<CLSCompliant(True)> _
Public Class ProcessType

    Private pProcessTypeId As String
    Public Property ProcessTypeId() As String
        Get
            Return Me.pProcessTypeId
        End Get
        Set(ByVal Value As String)
            Me.pProcessTypeId = Value
        End Set
    End Property

    Private pProcessTypeName As LanguageDependentTextsDictionary
    Public Property ProcessTypeName() As LanguageDependentTextsDictionary
        Get
            Return Me.pProcessTypeName
        End Get
        Set(ByVal Value As LanguageDependentTextsDictionary)
            Me.pProcessTypeName = Value
        End Set
    End Property
End Class
End Namespace
