' One document entry of DocumentList, serialized as a DocumentListEntry element. It holds an
' integer id, a document id string, a link string and a relative-link flag. It only stores values;
' DocumentListEntryComparer sorts entries by Id, DocId or Link.
Namespace DocumentList
<CLSCompliant(True)> _
Public Class DocumentListEntry
    Private pDocListEntryId As Integer
    Private pDocListEntryDocId As String
    Private pDocListEntryLink As String
    ''' <summary>
    ''' The flag is only stored; nothing here resolves Link against a base or reads this flag.
    ''' </summary>
    Private pIsRelativeLink As Boolean

    Public Property Id() As Integer
        Get
            Return pDocListEntryId
        End Get
        Set(value As Integer)
            pDocListEntryId = value
        End Set
    End Property

    Public Property DocId() As String
        Get
            Return pDocListEntryDocId
        End Get
        Set(value As String)
            pDocListEntryDocId = value
        End Set
    End Property

    Public Property Link() As String
        Get
            Return pDocListEntryLink
        End Get
        Set(value As String)
            pDocListEntryLink = value
        End Set
    End Property

    Public Property IsRelativeLink() As Boolean
        Get
            Return pIsRelativeLink
        End Get
        Set(value As Boolean)
            pIsRelativeLink = value
        End Set
    End Property

End Class
End Namespace
