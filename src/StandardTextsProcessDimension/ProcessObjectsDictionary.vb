Imports System.Collections
Imports System.Runtime.Serialization
Imports System.Security.Permissions
Imports System.Xml.Serialization


Namespace StandardTextsProcessDimension
    '''<exclude/>
	<Serializable(), CLSCompliant(True)> Public Class ProcessObjectsDictionary
		Inherits SerializableHashtableDictionary

#Region "Constructor"
		Public Sub New()
			' One serializer per instance, used for ProcessObjectListEntry elements.
			HashtableSerializer = New XmlSerializer(GetType(ProcessObjectListEntry))
		End Sub
#End Region

#Region "Deserialization Constructor"
		' Initializes a new instance of the ProcessObjectsDictionary class from serialized data.
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' MyBase.New must come first, so the base class receives info before this null check.
			MyBase.New(info, context)
            If info Is Nothing Then
                Throw New ArgumentNullException("info")
            End If
            Me.HashtableSerializer = New XmlSerializer(GetType(ProcessObjectListEntry))
		End Sub
#End Region

#Region "ISerializable member"
		' Populates a SerializationInfo object with the data needed to serialize the ProcessObjectsDictionary.
		<SecurityPermission(SecurityAction.Demand, SerializationFormatter:=True)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            If info Is Nothing Then
                Throw New ArgumentNullException("info")
            End If
			MyBase.GetObjectData(info, context)
		End Sub
#End Region

#Region " IXMLSerializable members "
		' Converts a ProcessObjectsDictionary to its XML representation and writes it into the provided
		' XmlWriter stream.
		Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)
			'Save my keys and values
			Dim hashKeys As ICollection = MyBase.Keys
			' An empty dictionary gives a zero-length array here, and no output.
			Dim KeysArray As String() = New String(Me.Count - 1) {}
			hashKeys.CopyTo(KeysArray, 0)

			' Sorted keys give the same output order every time. Non-String keys make the copy
			' above fail.
			Array.Sort(KeysArray)

			Dim entry As ProcessObjectListEntry
			Dim key As String
			For Each key In KeysArray
				entry = New ProcessObjectListEntry
				entry.Key = key
				entry.Value = CType(MyBase.Item(key), ProcessObject)
				Me.HashtableSerializer.Serialize(writer, entry)
			Next key
		End Sub

		' Parses a ProcessObjectsDictionary from the given XmlReader.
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

			Dim entry As ProcessObjectListEntry
			' Only elements named ProcessObjectListEntry are read. ReadEndElement then needs the
			' parent's end tag. Entries already in the dictionary stay.
			While reader.EOF = False AndAlso reader.Name = "ProcessObjectListEntry"
				entry = CType(Me.HashtableSerializer.Deserialize(reader), ProcessObjectListEntry)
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
