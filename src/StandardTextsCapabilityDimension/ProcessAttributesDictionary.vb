' Keeps process attributes under string keys in a hashtable-based dictionary and converts them to
' and from XML one entry at a time. WriteXml wraps each key and ProcessAttrib value in a
' ProcessAttributesListEntry and hands it to a serializer built for that type, and ReadXml turns
' such elements back into dictionary entries. Both constructors create that serializer, because
' binary deserialization enters through the protected constructor instead of the public one.
Namespace StandardTextsCapabilityDimension

    <Serializable(), CLSCompliant(True)> _
    Public Class ProcessAttributesDictionary : Inherits SerializableHashtableDictionary

        Private HashtableSerializer As Xml.Serialization.XmlSerializer

        'Konstruktor
        Public Sub New()
            MyBase.New()
            HashtableSerializer = New Xml.Serialization.XmlSerializer(GetType(ProcessAttributesListEntry))
        End Sub

        'Deserialisierungskonstruktor
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)

            MyBase.New(info, context)

            'deserialize fields
            If info Is Nothing Then
                Throw New System.ArgumentNullException("info")
            End If

            'create Serializer
            HashtableSerializer = New Xml.Serialization.XmlSerializer(GetType(ProcessAttributesListEntry))
        End Sub

        'GetObjectDatas Member zum serialisieren, muss immer mit Demand Attributen versehen sein !!!
        <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
        Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)

            If info Is Nothing Then
                Throw New System.ArgumentNullException("info")
            End If

            MyBase.GetObjectData(info, context)

        End Sub

        Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)

            Dim listentrykeys As System.Collections.ICollection = MyBase.Keys
            ' With zero entries the upper bound is -1, which gives an empty array, so nothing is
            ' written; the copy assumes every key is a String.
            Dim listentrykeysarray(Me.Count - 1) As String
            listentrykeys.CopyTo(listentrykeysarray, 0)
            ' Sorting fixes the output order, since hashtable key order is not defined; keys "b"
            ' and "a" are written as "a" then "b".
            Array.Sort(listentrykeysarray)

            For Each listentrykey As String In listentrykeysarray
                Dim entry As ProcessAttributesListEntry = New ProcessAttributesListEntry()
                entry.Key = listentrykey
                entry.Value = CType(Me.Item(listentrykey), ProcessAttrib)
                HashtableSerializer.Serialize(writer, entry)
            Next

        End Sub

        Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)

            If (reader) Is Nothing Then Exit Sub
            Dim wasempty As Boolean = reader.IsEmptyElement
            If wasempty Then
                reader.Read()
                Exit Sub
            End If

            reader.Read()
            reader.MoveToContent()

            ' The serializer names each entry element after its class, so this string must match
            ' ProcessAttributesListEntry; Deserialize consumes the whole element and MoveToContent
            ' skips whitespace to the next one.
            While Not reader.EOF AndAlso reader.Name = "ProcessAttributesListEntry"
                Dim entry As ProcessAttributesListEntry = CType(HashtableSerializer.Deserialize(reader), ProcessAttributesListEntry)
                Me.Add(entry.Key, entry.Value)
                reader.MoveToContent()
            End While

            ' Consumes the wrapper's closing tag; any other element still in front of it makes
            ' this call throw.
            reader.ReadEndElement()

        End Sub

    End Class

End Namespace
