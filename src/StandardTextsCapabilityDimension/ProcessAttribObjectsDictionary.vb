' Keeps ProcessAttribObject values in a string-keyed Hashtable and writes them as XML sorted by
' key, one ProcessAttribObjectsListEntry element each. ReadXml walks those elements back in and
' adds each pair. Both methods depend on the serializer each constructor creates for that entry
' type.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Xml.Schema

Namespace StandardTextsCapabilityDimension

#Region "Serializable ProcessAttribObjectsDictionary"

    <Serializable()> _
    Public Class ProcessAttribObjectsDictionary
        Inherits SerializableHashtableDictionary

        Public Sub New()
            MyBase.New()
            HashtableSerializer = New XmlSerializer(GetType(ProcessAttribObjectsListEntry))
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            If info Is Nothing Then Throw New ArgumentNullException("info")
            ' Rebuilds the serializer after binary deserialization, since Hashtable's stored data
            ' does not include this field.
            HashtableSerializer = New XmlSerializer(GetType(ProcessAttribObjectsListEntry))
        End Sub

        <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
  Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            If info Is Nothing Then Throw New ArgumentNullException("info")
            MyBase.GetObjectData(info, context)
        End Sub

        Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)

            Dim keys As ICollection = MyBase.Keys
            ' A Count of 0 gives an empty array and no output. A key that is not a String makes
            ' the copy fail.
            Dim strKeywords(MyBase.Count - 1) As String
            keys.CopyTo(strKeywords, 0)
            ' Sorting keeps the output order stable regardless of hash order, using
            ' culture-sensitive string order.
            Array.Sort(strKeywords)

            Dim oListEntry As ProcessAttribObjectsListEntry
            Dim strCurrentKey As String

            For Each strCurrentKey In strKeywords
                oListEntry = New ProcessAttribObjectsListEntry()
                oListEntry.Key = strCurrentKey
                ' A stored value of any other type throws InvalidCastException here.
                oListEntry.Value = DirectCast(MyBase.Item(strCurrentKey), ProcessAttribObject)
                Me.HashtableSerializer.Serialize(writer, oListEntry)
            Next
        End Sub

        Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)

            If reader Is Nothing Then Return

            ' An empty wrapper element is stepped over, and the table stays as it was.
            If reader.IsEmptyElement Then
                reader.Read()
                Return
            End If

            reader.Read()
            reader.MoveToContent()

            Dim oListEntry As ProcessAttribObjectsListEntry
            ' The loop reads only elements named ProcessAttribObjectsListEntry and stops at any
            ' other node. ReadEndElement then requires that node to be the closing tag.
            While ((Not reader.EOF) AndAlso (reader.Name = "ProcessAttribObjectsListEntry"))
                oListEntry = DirectCast(Me.HashtableSerializer.Deserialize(reader), ProcessAttribObjectsListEntry)
                ' Add throws on a duplicate or Nothing key.
                Me.Add(oListEntry.Key, oListEntry.Value)
                reader.MoveToContent()
            End While
            reader.ReadEndElement()
        End Sub

        Private HashtableSerializer As XmlSerializer

    End Class
#End Region

End Namespace
