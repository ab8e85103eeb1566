Imports System.Xml
Imports System.Xml.Serialization
Namespace DocumentList
''' <summary>
''' List of all Documents allocated and relevant for the assessment for the User's mother tounge.
''' </summary>
<CLSCompliant(True)> _
Public Class DocumentList
    ''' <summary>
    ''' Nothing until assigned. The XmlElement attribute writes each entry as a DocumentListEntry
    ''' element directly inside DocumentList, with no wrapping list element.
    ''' </summary>
    Private pDocumentList As Collections.Generic.List(Of DocumentListEntry)

    ''' <summary>
    ''' List of all Documents allocated and relevant for the assessment for the User's mother tounge.
    ''' </summary>
    <Xml.Serialization.XmlElement(ElementName:="DocumentListEntry")> _
    Public Property DocumentListEntries As Collections.Generic.List(Of DocumentListEntry)
        Get
            Return pDocumentList
        End Get
        Set(value As Collections.Generic.List(Of DocumentListEntry))
            pDocumentList = value
        End Set
    End Property

End Class
End Namespace
