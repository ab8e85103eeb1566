Imports System.Collections
Imports System.Runtime.Serialization
Imports System.Security.Permissions
Imports System.Xml.Serialization


Namespace UserFieldDefinitions
    '''<exclude/>
	<Serializable(), CLSCompliant(True)> Public Class UserFieldsDictionary
		Inherits SerializableHashtableDictionary

#Region "Constructor"
		Public Sub New()
			' One serializer per instance, used for UserFieldsListEntry elements.
			HashtableSerializer = New XmlSerializer(GetType(UserFieldsListEntry))
		End Sub
#End Region

#Region "Deserialization Constructor"
		' Initializes a new instance of the UserFieldsDictionary class from serialized data.
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' MyBase.New must be first, so the base class receives info before the null check.
			MyBase.New(info, context)
            If info Is Nothing Then
                Throw New ArgumentNullException("info")
            End If
            Me.HashtableSerializer = New XmlSerializer(GetType(UserFieldsListEntry))
		End Sub
#End Region

#Region "ISerializable member"
		' Populates a SerializationInfo object with the data needed to serialize the UserFieldsDictionary.
		<SecurityPermission(SecurityAction.Demand, SerializationFormatter:=True)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            If info Is Nothing Then
                Throw New ArgumentNullException("info")
            End If
			MyBase.GetObjectData(info, context)
		End Sub
#End Region

#Region " IXMLSerializable members "
		' Converts a UserFieldsDictionary to its XML representation and writes it into the provided
		' XmlWriter stream.
		Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)
			'Save my keys and values
			Dim hashKeys As ICollection = MyBase.Keys
			' Count - 1 is -1 for an empty dictionary, giving a zero-length array and no output.
			Dim KeysArray As String() = New String(Me.Count - 1) {}
			hashKeys.CopyTo(KeysArray, 0)

			' Sorting makes the written order repeatable.
			Array.Sort(KeysArray)

			Dim entry As UserFieldsListEntry
			Dim key As String
			For Each key In KeysArray
				entry = New UserFieldsListEntry
				entry.Key = key
				' A value that is not a UserField makes this cast throw.
				entry.Value = CType(MyBase.Item(key), UserField)
				Me.HashtableSerializer.Serialize(writer, entry)
			Next key
		End Sub

		' Parses a UserFieldsDictionary from the given XmlReader.
		Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)
			If reader Is Nothing Then
				Return
			End If

			'If the reader is currently at an element, move to its contents, or move past the element if it is empty
			If reader.IsEmptyElement Then
				reader.Read()
				Return
			End If

			reader.Read()
			reader.MoveToContent()

			Dim entry As UserFieldsListEntry
			' Reading ends at the first element with another name. Entries already present are
			' kept, and a duplicate key is passed on to Add.
			While reader.EOF = False AndAlso reader.Name = "UserFieldsListEntry"
				entry = CType(Me.HashtableSerializer.Deserialize(reader), UserFieldsListEntry)
				Me.Add(entry.Key, entry.Value)
				reader.MoveToContent()
			End While

			'Final read
			reader.ReadEndElement()
		End Sub
        Private HashtableSerializer As XmlSerializer
#End Region

	End Class
End Namespace
