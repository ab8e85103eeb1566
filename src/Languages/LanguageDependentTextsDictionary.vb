' Keyed dictionary of Lang values that writes each entry as a LanguageListEntry element through
' its own XmlSerializer and reads the same sequence back. ReadXml follows the chart dictionary's
' steps: it skips an empty container, deserializes entries while the element name matches, adds
' them and consumes the end tag.
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Serialization
Namespace Languages
<Serializable()> _
    <CLSCompliant(True)> _
    Public Class LanguageDependentTextsDictionary
        Inherits SerializableHashtableDictionary
        ''' <summary>
        ''' Created in both constructors; without it WriteXml and ReadXml would fail.
        ''' </summary>
        Private HashtableSerializer As XmlSerializer
        Public Sub New()
            HashtableSerializer = New XmlSerializer(GetType(LanguageListEntry))
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            If info Is Nothing Then
                Throw New ArgumentNullException("info")
            End If
            ' XmlSerializer is not serializable, so GetObjectData leaves it out and it is built anew here.
            HashtableSerializer = New XmlSerializer(GetType(LanguageListEntry))
        End Sub

        <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
        Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            If info Is Nothing Then
                Throw New ArgumentNullException("info")
            End If
            MyBase.GetObjectData(info, context)
        End Sub

        Public Overrides Sub WriteXml(ByVal writer As XmlWriter)
            ' Unlike the chart dictionary, keys are not sorted, so output order follows whatever
            ' order Keys enumerates.
            For Each key As String In Keys
                Dim le As New LanguageListEntry()
                le.Key = key
                ' Each value must be a Lang, or CType throws InvalidCastException.
                le.Value = CType(Item(key), Lang)
                HashtableSerializer.Serialize(writer, le)
            Next
        End Sub

        Public Overrides Sub ReadXml(ByVal reader As XmlReader)
            If Not reader Is Nothing Then
                If reader.IsEmptyElement Then
                    reader.Read()
                    Exit Sub
                End If
                reader.Read()
                reader.MoveToContent()
                ' Stops at the first element not named LanguageListEntry; ReadEndElement then
                ' throws XmlException unless the reader is on an end tag.
                While Not reader.EOF AndAlso reader.Name = "LanguageListEntry"
                    Dim le As LanguageListEntry = CType(HashtableSerializer.Deserialize(reader), LanguageListEntry)
                    Add(le.Key, le.Value)
                    reader.MoveToContent()
                End While
                reader.ReadEndElement()
            End If
        End Sub
    End Class
End Namespace
