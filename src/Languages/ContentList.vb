' Wraps a single text string; getter and setter pass it through unchanged, and it starts as
' Nothing.
Namespace Languages
    Public Class ContentList

        Dim contenlistContent As String

        Public Property LangText() As String
            Get
                LangText = contenlistContent
            End Get
            Set(ByVal Value As String)
                contenlistContent = Value
            End Set
        End Property
    End Class
End Namespace
