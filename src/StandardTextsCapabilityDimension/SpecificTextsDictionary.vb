' Stores SpecificText objects under string keys and writes or reads them as XML, one
' SpecificTextsListEntry element per pair. Both constructors build the entry serializer, because
' the binary deserialization path enters through the protected constructor and GetObjectData adds
' nothing beyond what the base class stores.
Namespace StandardTextsCapabilityDimension

    <Serializable(), CLSCompliant(True)> _
 Public Class SpecificTextsDictionary : Inherits SerializableHashtableDictionary

        Private HashtableSerializer As Xml.Serialization.XmlSerializer

        'Konstruktor
        Public Sub New()
            MyBase.New()
            HashtableSerializer = New Xml.Serialization.XmlSerializer(GetType(SpecificTextsListEntry))
        End Sub

        'Deserialisierungskonstruktor
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)

            ' VB requires the base constructor call first, so the null check on info can only
            ' follow it.
            MyBase.New(info, context)

            'deserialize fields
            If info Is Nothing Then
                Throw New System.ArgumentNullException("info")
            End If

            'create Serializer
            HashtableSerializer = New Xml.Serialization.XmlSerializer(GetType(SpecificTextsListEntry))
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
            ' Sized from Count so CopyTo fits exactly; an empty dictionary yields a zero-length
            ' array and writes no entries.
            Dim listentrykeysarray(Me.Count - 1) As String
            listentrykeys.CopyTo(listentrykeysarray, 0)
            ' Sorted keys give the same XML for the same content, whatever order the hashtable
            ' holds them in.
            Array.Sort(listentrykeysarray)

            For Each listentrykey As String In listentrykeysarray
                Dim entry As SpecificTextsListEntry = New SpecificTextsListEntry()
                entry.Key = listentrykey
                entry.Value = CType(Me.Item(listentrykey), SpecificText)
                HashtableSerializer.Serialize(writer, entry)
            Next

        End Sub

        Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)

            If (reader) Is Nothing Then Exit Sub
            Dim wasempty As Boolean = reader.IsEmptyElement
            ' A self-closing wrapper holds no entries, so the reader steps past it and the
            ' dictionary is left as it is.
            If wasempty Then
                reader.Read()
                Exit Sub
            End If

            reader.Read()
            reader.MoveToContent()

            ' Entries are recognised by the default root name of SpecificTextsListEntry; renaming
            ' that class without changing this string would stop every entry from being read.
            While Not reader.EOF AndAlso reader.Name = "SpecificTextsListEntry"
                Dim entry As SpecificTextsListEntry = CType(HashtableSerializer.Deserialize(reader), SpecificTextsListEntry)
                Me.Add(entry.Key, entry.Value)
                reader.MoveToContent()
            End While

            reader.ReadEndElement()

        End Sub

    End Class

End Namespace
