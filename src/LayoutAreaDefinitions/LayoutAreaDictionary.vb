' Stores layout areas in a Hashtable keyed by string, and moves them to and from XML as a flat run
' of LayoutAreaListEntry elements. WriteXml copies the keys out, sorts them, and hands each key
' with its LayoutArea to a serializer built for LayoutAreaListEntry. ReadXml walks those same
' elements back and adds each pair. Both constructors must build that serializer before either XML
' method runs; binary serialization is left to Hashtable.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Xml.Serialization
Imports System.Xml
Imports System.Xml.Schema
Imports System.Collections.Generic

Namespace LayoutAreaDefinitions
#Region "Serializable LayoutAreaDictionary"
    
    <CLSCompliant(True)> _
    <Serializable()> _
    Public Class LayoutAreaDictionary
        Inherits SerializableHashtableDictionary

        Public Sub New()
            MyBase.New()
            ' Builds the serializer for this class's own field. The base constructor has already
            ' put a ListEntry serializer in the base's separate private field of the same name.
            HashtableSerializer = New XmlSerializer(GetType(LayoutAreaListEntry))
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            If info Is Nothing Then Throw New ArgumentNullException("info")
            HashtableSerializer = New XmlSerializer(GetType(LayoutAreaListEntry))
        End Sub

        <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
        Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            If info Is Nothing Then Throw New ArgumentNullException("info")
            MyBase.GetObjectData(info, context)
        End Sub

        Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)

            Dim keys As ICollection = MyBase.Keys
            ' A Count of 3 gives an array of three slots, while a Count of 0 gives
            ' strKeywords(-1), an empty array, so nothing is written. The copy fails if any key is
            ' not a String.
            Dim strKeywords(MyBase.Count - 1) As String
            keys.CopyTo(strKeywords, 0)
            ' Sorting fixes the element order regardless of hash order, so the same content always
            ' writes the same XML. String sorting uses the current culture, so the order can
            ' differ between cultures.
            Array.Sort(strKeywords)

            Dim oListEntry As LayoutAreaListEntry
            Dim strCurrentKey As String

            For Each strCurrentKey In strKeywords
                oListEntry = New LayoutAreaListEntry()
                oListEntry.Key = strCurrentKey
                oListEntry.Value = DirectCast(MyBase.Item(strCurrentKey), LayoutArea)
                ' XmlSerializer names each element after the type, LayoutAreaListEntry, which is
                ' the name ReadXml matches. Renaming the class would stop existing files from
                ' loading.
                Me.HashtableSerializer.Serialize(writer, oListEntry)
            Next

        End Sub

        Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)

            If reader Is Nothing Then Return

            If reader.IsEmptyElement Then
                reader.Read()
                Return
            End If

            reader.Read()
            reader.MoveToContent()

            Dim oListEntry As LayoutAreaListEntry
            ' The loop stops at the first node with another name, and ReadEndElement then throws
            ' unless that node is the wrapper's closing tag. Add throws on a duplicate key, and
            ' read entries join whatever the table already holds.
            While ((Not reader.EOF) AndAlso (reader.Name = "LayoutAreaListEntry"))
                oListEntry = DirectCast(Me.HashtableSerializer.Deserialize(reader), LayoutAreaListEntry)
                Me.Add(oListEntry.Key, oListEntry.Value)
                reader.MoveToContent()
            End While
            reader.ReadEndElement()

        End Sub


        Private HashtableSerializer As XmlSerializer

    End Class

    ''' <summary>
    ''' Carries one key/value pair so XmlSerializer has a concrete type to write. Its public
    ''' properties become the Key and Value child elements.
    ''' </summary>
    Public Class LayoutAreaListEntry

        Public Property Key() As String
            Get
                Return ListEntryKey
            End Get
            Set(ByVal value As String)
                ListEntryKey = value
            End Set
        End Property
        Public Property Value() As LayoutArea
            Get
                Return ListEntryValue
            End Get
            Set(ByVal value As LayoutArea)
                ListEntryValue = value
            End Set
        End Property


        Private ListEntryKey As String
        Private ListEntryValue As LayoutArea

    End Class
#End Region
End Namespace
