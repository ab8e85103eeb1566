Imports System.Xml
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.Security.Permissions

Namespace Charting
''' <summary>
''' Legends keyed by string name. The XML holds one ChartLegendListEntry element per key, written in
''' sorted key order.
''' </summary>
<Serializable()> _
<CLSCompliant(True)> _
Public Class ChartLegendDictionary
    Inherits SerializableHashtableDictionary

    'member to allow us to serialize Keys and Values using individually selected serializers
    'rather than being stuck with only binary serialization.
    'Allows for multi-targeting (e.g. saving user preferences to PocketPC and a Desktop)
    Private hashtableSerializer As XmlSerializer

    'ctor
    Public Sub New()
        hashtableSerializer = _
            New XmlSerializer(GetType(ChartLegendListEntry))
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
        hashtableSerializer = New XmlSerializer(GetType(ChartLegendListEntry))
    End Sub

    <SecurityPermission(SecurityAction.Demand, SerializationFormatter:=True)> _
    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        If info Is Nothing Then
            Throw New ArgumentNullException("info")
        End If

        MyBase.GetObjectData(info, context)
    End Sub

    Public Overrides Sub ReadXml(ByVal reader As XmlReader)
        If reader Is Nothing Then Return

        Dim keyValuePairToAdd As ChartLegendListEntry

        ' A self-closing root holds no entries. Read() steps past it so the caller's reader
        ' continues after this element.
        If reader.IsEmptyElement Then
            reader.Read()

        Else
            'read past the root element tag
            reader.Read()
            reader.MoveToContent()

            'read the key-value pairs from file and insert into this Hashtable
            While (Not reader.EOF) AndAlso reader.Name = "ChartLegendListEntry"
                keyValuePairToAdd = DirectCast(hashtableSerializer.Deserialize(reader), ChartLegendListEntry)

                'insert by Add() rather than the indexer to guarantee duplicates are not overwritten
                'Alternatively, you could use the indexer to overwite on duplicate
                Add(keyValuePairToAdd.Key, keyValuePairToAdd.Value)

                reader.MoveToContent() 'ensures pointer is at start of tag, discarding and comment and/or whitespace
            End While

            'read past the current end element tag
            reader.ReadEndElement()
        End If
    End Sub


    Public Overrides Sub WriteXml(ByVal writer As XmlWriter)
        Dim keys As ICollection = MyBase.Keys
        ' With Count = 0 this is a zero-length array (upper bound -1), so nothing is written.
        Dim sortedList As String() = New String(Count - 1) {}
        ' All keys must be strings, because copying any other key type into a String array fails.
        keys.CopyTo(sortedList, 0)
        ' Sorting makes the output independent of hash order, so the same content always writes
        ' the same element order.
        Array.Sort(sortedList)

        For Each key As String In sortedList
            Dim keyValuePairToSerialize As New ChartLegendListEntry()
            keyValuePairToSerialize.Key = key
            keyValuePairToSerialize.Value = Me(key)

            hashtableSerializer.Serialize(writer, keyValuePairToSerialize)
        Next key
    End Sub

End Class
End Namespace
