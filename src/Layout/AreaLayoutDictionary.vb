' Keeps AreaLayout objects keyed by string and writes and reads them as XML by hand. WriteXml
' emits one AreaLayoutListEntry element per key in sorted key order, and ReadXml reads those
' elements back and adds each pair. Both rely on the per-instance XmlSerializer that each
' constructor builds. Binary serialization goes through GetObjectData and the protected
' constructor, which rebuilds that serializer afterwards.
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.Xml

Imports System.Security
Imports System.Security.Permissions
Imports Torrelio.QuestTool.Assessment.Base


Namespace Layout
    ''' <summary>
    ''' Dictionary (Key, Value) $LayoutAreas$.
    ''' </summary>
    ''' <remarks>key = AreaUID, value = class:AreaLayout</remarks>
    <Serializable()> _
    <CLSCompliant(True)> _
    Public Class AreaLayoutDictionary
        Inherits SerializableHashtableDictionary

        Public Sub New()
            MyBase.New()
            HashtableSerializer = New XmlSerializer(GetType(AreaLayoutListEntry))
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            If info Is Nothing Then
                Throw New ArgumentNullException("info")
            End If
            ' XmlSerializer is not serializable, so GetObjectData leaves it out and it is built anew here.
            HashtableSerializer = New XmlSerializer(GetType(AreaLayoutListEntry))
        End Sub

        ''' <summary>
        ''' Callers need the SerializationFormatter permission, and a null info throws before the
        ''' base class writes any entries.
        ''' </summary>
        <SecurityPermission(SecurityAction.Demand, SerializationFormatter:=True)> _
        Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            If info Is Nothing Then
                Throw New ArgumentNullException("info")
            End If
            MyBase.GetObjectData(info, context)
        End Sub

        ''' <summary>
        ''' Built in each constructor, and WriteXml and ReadXml both depend on it being set.
        ''' </summary>
        Private HashtableSerializer As XmlSerializer

        Public Overrides Sub WriteXml(ByVal writer As XmlWriter)
            Dim keysArray() As String

            Dim CollectionKeys As ICollection
            'The keys for writing XML are obtained by calling Keys
            CollectionKeys = MyBase.Keys

            ' Example: with three keys the array gets bounds 0 to 2, and with none, ReDim to -1
            ' gives an empty array so nothing is written. CopyTo into a String array needs every
            ' key to be a String.
            ReDim keysArray(MyBase.Count - 1)
            CollectionKeys.CopyTo(keysArray, 0)
            ' Sorting gives the same output order every time, whatever order the hashtable
            ' enumerates its keys in.
            Array.Sort(keysArray)

            Dim key As String
            Dim ListEntry As AreaLayoutListEntry
            For Each key In keysArray
                ListEntry = New AreaLayoutListEntry
                ListEntry.Key = key
                ListEntry.Value = CType(Me(key), AreaLayout)
                Me.HashtableSerializer.Serialize(writer, ListEntry)
            Next
        End Sub

        'Reading back into an AreaLayoutDictionary object from an XML file is done using the ReadXml method. 
        'ReadXml is passed an XmlReader object that it uses to parse the XML file.

        Public Overrides Sub ReadXml(ByVal reader As XmlReader)
            If reader Is Nothing Then
                Return
            End If
            ' An empty element holds no entries, so reading past it leaves the reader after the
            ' dictionary.
            If (reader.IsEmptyElement) Then
                reader.Read()
                Return
            End If

            Dim ListEntry As AreaLayoutListEntry
            ' Steps past the dictionary's start tag to its first child node.
            reader.Read()
            reader.MoveToContent()
            ' Deserialize consumes one whole entry, so the loop stops at the first node that is
            ' not an AreaLayoutListEntry. That node must be the parent's end tag, because
            ' ReadEndElement throws XmlException on anything else.
            While ((Not (reader.EOF)) AndAlso (reader.Name = "AreaLayoutListEntry"))
                ListEntry = CType(Me.HashtableSerializer.Deserialize(reader), AreaLayoutListEntry)
                Me.Add(ListEntry.Key, ListEntry.Value)
                reader.MoveToContent()
            End While
            reader.ReadEndElement()
        End Sub

    End Class

    ''' <summary>
    ''' A key/value pair shaped for XmlSerializer, whose type name gives the AreaLayoutListEntry
    ''' element name that ReadXml matches.
    ''' </summary>
    Public Class AreaLayoutListEntry
        Private ListEntryKey As String
        Private ListEntryValue As AreaLayout

        Public Property Key() As String
            Get
                Return Me.ListEntryKey
            End Get
            Set(ByVal Value As String)
                Me.ListEntryKey = Value
            End Set
        End Property

        Public Property Value() As AreaLayout
            Get
                Return Me.ListEntryValue
            End Get
            Set(ByVal Value As AreaLayout)
                Me.ListEntryValue = Value
            End Set
        End Property
    End Class

End Namespace
