' Maps string keys to GQuestion objects and converts them to and from XML through
' GQuestionListEntry elements. The entry serializer is built in both constructors because binary
' deserialization uses the protected one, and WriteXml and ReadXml both depend on it.
Namespace StandardTextsProcessDimension

    <Serializable(), CLSCompliant(True)> _
 Public Class GQuestionsDictionary : Inherits SerializableHashtableDictionary

        Private HashtableSerializer As Xml.Serialization.XmlSerializer

        'Konstruktor
        Public Sub New()
            MyBase.New()
            HashtableSerializer = New Xml.Serialization.XmlSerializer(GetType(GQuestionListEntry))
        End Sub

        'Deserialisierungskonstruktor
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)

            MyBase.New(info, context)

            'deserialize fields
            If info Is Nothing Then
                Throw New System.ArgumentNullException("info")
            End If

            'create Serializer
            HashtableSerializer = New Xml.Serialization.XmlSerializer(GetType(GQuestionListEntry))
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

            ' Unlike the other dictionary writers, this one does not sort the keys, so entries
            ' come out in the base Keys order, which follows the hashtable's internal layout
            ' rather than the keys; an empty dictionary writes nothing.
            For Each key As String In MyBase.Keys
                Dim listentryGQuestion As New GQuestionListEntry
                listentryGQuestion.Key = key
                ' CType throws an InvalidCastException if a stored value is not a GQuestion.
                listentryGQuestion.Value = CType(Item(key), GQuestion)
                HashtableSerializer.Serialize(writer, listentryGQuestion)
            Next

        End Sub

        Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)

            If (reader) Is Nothing Then Exit Sub
            ' An empty wrapper element is skipped and the dictionary is left as it is.
            If reader.IsEmptyElement Then
                reader.Read()
                Exit Sub
            End If

            reader.Read()
            reader.MoveToContent()

            ' Matches the default root element name of GQuestionListEntry; reading stops at the
            ' first element with any other name or at the end of input.
            While Not reader.EOF AndAlso reader.Name = "GQuestionListEntry"
                Dim listentryGQuestion As GQuestionListEntry = CType(HashtableSerializer.Deserialize(reader), GQuestionListEntry)
                Me.Add(listentryGQuestion.Key, listentryGQuestion.Value)
                reader.MoveToContent()
            End While

            ' The wrapper's end tag must be the current node here, otherwise this call throws.
            reader.ReadEndElement()

        End Sub

    End Class

End Namespace
