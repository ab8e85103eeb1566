Imports System.Collections
Imports System.Runtime.Serialization
Imports System.Security.Permissions
Imports System.Xml.Serialization


Namespace StandardTextsProcessDimension
    '''<exclude/>
	<Serializable(), CLSCompliant(True)> Public Class ProcessesDictionary
		Inherits SerializableHashtableDictionary

#Region "Constructor"
		''' <summary>
		''' Each instance builds its own XmlSerializer for ProcessListEntry, used to write and read
		''' one entry at a time.
		''' </summary>
		Public Sub New()
			HashtableSerializer = New XmlSerializer(GetType(ProcessListEntry))
		End Sub
#End Region

#Region "Deserialization Constructor"
        ''' <summary>
        ''' Initializes a new instance of the ProcessesDictionary class from 
        ''' serialized data.
        ''' </summary>
        ''' <param name="info">The SerializationInfo that holds the serialized 
        ''' object data.</param>
        ''' <param name="context">The StreamingContext that contains contextual 
        ''' information about the source or destination.</param>
        ''' <remarks>
        ''' This constructor is called during deserialization to reconstitute 
        ''' the object graph transmitted over a stream.
        ''' </remarks>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' MyBase.New has to be the first statement, so the base class receives info before the
			' null check below.
			MyBase.New(info, context)
            If info Is Nothing Then
                Throw New ArgumentNullException("info")
            End If
            ' XmlSerializer is not serializable, so GetObjectData leaves it out and it is built anew here.
            Me.HashtableSerializer = New XmlSerializer(GetType(ProcessListEntry))
		End Sub
#End Region

#Region "ISerializable member"
        ''' <summary>
        ''' Implements the System.Runtime.Serialization.ISerializable interface and 
        ''' returns the data needed to serialize the object.
        ''' </summary>
        ''' <param name="info">The System.Runtime.Serialization.SerializationInfo 
        ''' to populate with data.</param>
        ''' <param name="context">The destination (see 
        ''' System.Runtime.Serialization.StreamingContext) for this serialization.</param>
        ''' <remarks>
        ''' A method called when serializing an object.
        ''' </remarks>
		<SecurityPermission(SecurityAction.Demand, SerializationFormatter:=True)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            If info Is Nothing Then
                Throw New ArgumentNullException("info")
            End If
			MyBase.GetObjectData(info, context)
		End Sub
#End Region

#Region " IXMLSerializable members "
        ''' <summary>
        ''' Serializes the ProcessesDictionary into an XML document.
        ''' </summary>
        ''' <param name="writer">XmlWriter stream to which the object is serialized.</param>
		Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)
			'Save my keys and values
			Dim hashKeys As ICollection = MyBase.Keys
			' For an empty dictionary Count - 1 is -1, which gives a zero-length array, and
			' nothing is written.
			Dim KeysArray As String() = New String(Me.Count - 1) {}
			hashKeys.CopyTo(KeysArray, 0)

			' Sorting the keys makes the output order repeatable, which the hash order would not.
			' A key that is not a String makes the copy above fail.
			Array.Sort(KeysArray)

			Dim entry As ProcessListEntry
			Dim key As String
			For Each key In KeysArray
				entry = New ProcessListEntry
				entry.Key = key
				' A value that is not a Process makes this cast throw.
				entry.Value = CType(MyBase.Item(key), Process)
				Me.HashtableSerializer.Serialize(writer, entry)
			Next key
		End Sub

        ''' <summary>
        ''' Deserializes the ProcessesDictionary from an XML document.
        ''' </summary>
        ''' <param name="reader">XmlReader stream from which 
        ''' the object is deserialized.</param>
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

			Dim entry As ProcessListEntry
			' Reading stops at the first element not named ProcessListEntry, the default element
			' name XmlSerializer gives that type. ReadEndElement then expects the closing tag.
			' Entries already in the dictionary are kept.
			While reader.EOF = False AndAlso reader.Name = "ProcessListEntry"
				entry = CType(Me.HashtableSerializer.Deserialize(reader), ProcessListEntry)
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
