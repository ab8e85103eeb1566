Imports System.Xml
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.Security.Permissions

Namespace FixTexts02
''' <summary>
''' Fixed texts keyed by string. The XML holds one FixTextListEntry element per key, written in
''' sorted key order.
''' </summary>
<Serializable()> _
<CLSCompliant(True)> _
Public Class FixTextsDictionary
    Inherits SerializableHashtableDictionary

    'member to allow us to serialize Keys and Values using individually selected serializers
    'rather than being stuck with only binary serialization.
    'Allows for multi-targeting (e.g. saving user preferences to PocketPC and a Desktop)
    Private HashtableSerializer As XmlSerializer

    'ctor
    Public Sub New()
        HashtableSerializer =
            New XmlSerializer(GetType(FixTextListEntry))
    End Sub

    ''' <summary>
    ''' Called by binary deserialization. XmlSerializer is not serializable, so GetObjectData leaves
    ''' it out and it is built anew here.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)

        If info Is Nothing Then
            Throw New System.ArgumentNullException("info")
        End If

        'enable the deserialized Dictionary to serialize its Keys and Values properly
        HashtableSerializer = New XmlSerializer(GetType(FixTextListEntry))
    End Sub

    <SecurityPermission(SecurityAction.Demand, SerializationFormatter:=True)> Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        If info Is Nothing Then
            Throw New ArgumentNullException("info")
        End If

        MyBase.GetObjectData(info, context)
    End Sub

    ''' <summary>
    ''' overriding writexml in order to write the FixTextslist alphabetically
    ''' </summary>
    ''' <param name="writer"></param>
    Public Overrides Sub WriteXml(ByVal writer As XmlWriter)
        Dim keys As ICollection = MyBase.Keys
        ' With Count = 0 this is a zero-length array, so nothing is written. All keys must be
        ' strings for CopyTo into this array to succeed.
        Dim sortedList As String() = New String(Count - 1) {}
        keys.CopyTo(sortedList, 0)
        ' Sorting makes the output independent of hash order, so the same content always writes
        ' the same element order.
        Array.Sort(sortedList)

        For Each key As String In sortedList
            Dim keyValuePairToSerialize As New FixTextListEntry()
            keyValuePairToSerialize.Key = key
            keyValuePairToSerialize.Value = Me(key)

            HashtableSerializer.Serialize(writer, keyValuePairToSerialize)
        Next key
    End Sub

    ''' <summary>
    ''' overriding Readxml to read the FixTexts list entries
    ''' </summary>
    ''' <param name="reader"></param>
    Public Overrides Sub ReadXml(reader As XmlReader)
        If reader Is Nothing Then
            Return
        End If
        Dim keyValuePairToAdd As FixTextListEntry
        ' A self-closing root holds no entries. Read() steps past it so the caller's reader
        ' continues after this element.
        If reader.IsEmptyElement Then
            reader.Read()
        Else

            'read past the root element tag
            reader.Read()
            reader.MoveToContent()

            'read the key-value pairs from file and insert into this Hashtable
            While (Not reader.EOF) AndAlso reader.Name = "FixTextListEntry"
                ' Only FixTextListEntry children are read. The loop ends at the first other node,
                ' and ReadEndElement then expects that node to be the closing tag.
                keyValuePairToAdd = DirectCast(HashtableSerializer.Deserialize(reader), FixTextListEntry)

                'insert by Add() rather than the indexer to guarantee duplicates are not overwritten
                'Alternatively, you could use the indexer to overwite on duplicate
                Add(keyValuePairToAdd.Key, keyValuePairToAdd.Value)

                'ensures pointer is at start of tag, discarding and comment and/or whitespace
                reader.MoveToContent()
            End While

            'read past the current end element tag
            reader.ReadEndElement()
        End If
    End Sub
End Class
End Namespace
