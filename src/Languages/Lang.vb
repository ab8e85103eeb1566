' Pairs a language id with a ContentList holding its text; both start as Nothing, so
' ContentList.LangText can be read only after a ContentList is assigned.
Namespace Languages
    Public Class Lang

        Dim languageId As String

        Dim langContent As ContentList

        Public Property LangId() As String
            Get
                LangId = languageId
            End Get
            Set(ByVal Value As String)
                languageId = Value
            End Set
        End Property

        Public Property ContentList() As ContentList
            Get
                ContentList = langContent
            End Get
            Set(ByVal value As ContentList)
                langContent = value
            End Set
        End Property

    End Class
End Namespace
