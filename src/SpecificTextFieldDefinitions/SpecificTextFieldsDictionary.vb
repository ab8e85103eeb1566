' Defines a specific text field, an entry that wraps one with its key, and a string-keyed
' dictionary of fields that writes itself as XML. WriteXml sorts the keys and emits one
' SpecificTextFieldListEntry element per key through a serializer built for that entry type.
' ReadXml consumes those elements and adds each pair back. Each constructor must create the
' serializer before either method runs, and binary serialization is left to Hashtable.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace SpecificTextFieldDefinitions
#Region "SpecificTextField"
    ''' <summary>
    ''' A plain data holder; each property becomes an element of the same name when serialized.
    ''' </summary>
    Public Class SpecificTextField

        Public Property SpecificTextFieldId() As String
            Get
                Return STFieldId
            End Get
            Set(ByVal value As String)
                STFieldId = value
            End Set
        End Property
        Public Property Name() As String
            Get
                Return STFieldName
            End Get
            Set(ByVal value As String)
                STFieldName = value
            End Set
        End Property
        ''' <summary>
        ''' Type is a free string, and no set of allowed values is enforced here.
        ''' </summary>
        Public Property Type() As String
            Get
                Return STFieldTyp
            End Get
            Set(ByVal value As String)
                STFieldTyp = value
            End Set
        End Property
        ''' <summary>
        ''' Refers to an area only by string; no lookup checks that the area exists.
        ''' </summary>
        Public Property BelongsToArea() As String
            Get
                Return STFieldBelongsToArea
            End Get
            Set(ByVal value As String)
                STFieldBelongsToArea = value
            End Set
        End Property
        Public Property InfoTextEnglish() As String
            Get
                Return STFieldInfoTxt
            End Get
            Set(ByVal value As String)
                STFieldInfoTxt = value
            End Set
        End Property


        Private STFieldName As String
        Private STFieldTyp As String
        Private STFieldBelongsToArea As String
        Private STFieldInfoTxt As String
        Private STFieldId As String

    End Class
#End Region

#Region "SpecificTextFieldListEntry"
    ''' <summary>
    ''' Gives XmlSerializer a concrete type for one pair. Its class name is the element name ReadXml
    ''' matches, so renaming it breaks loading of saved files.
    ''' </summary>
    Public Class SpecificTextFieldListEntry

        Public Property Key() As String
            Get
                Return ListEntryKey
            End Get
            Set(ByVal value As String)
                ListEntryKey = value
            End Set
        End Property
        Public Property Value() As SpecificTextField
            Get
                Return ListEntryValue
            End Get
            Set(ByVal value As SpecificTextField)
                ListEntryValue = value
            End Set
        End Property


        Private ListEntryKey As String
        Private ListEntryValue As SpecificTextField

    End Class
#End Region

#Region "Serializable SpecificTextFieldsDictionary"

    <CLSCompliant(True)> _
    <Serializable()> _
    Public Class SpecificTextFieldsDictionary
        Inherits SerializableHashtableDictionary

        Public Sub New()
            MyBase.New()
            HashtableSerializer = New XmlSerializer(GetType(SpecificTextFieldListEntry))
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            If info Is Nothing Then Throw New ArgumentNullException("info")
            ' Rebuilds this class's serializer after binary deserialization. Hashtable stores only
            ' its own data, so the field comes back empty otherwise.
            HashtableSerializer = New XmlSerializer(GetType(SpecificTextFieldListEntry))
        End Sub

        <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
        Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            If info Is Nothing Then Throw New ArgumentNullException("info")
            MyBase.GetObjectData(info, context)
        End Sub

        Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)

            Dim keys As ICollection = MyBase.Keys
            ' A Count of 0 gives an empty array and no output. Any key that is not a String makes
            ' the copy fail.
            Dim strKeywords(MyBase.Count - 1) As String
            keys.CopyTo(strKeywords, 0)
            ' Ordering the keys makes the same content always write the same XML. The sort is
            ' culture-sensitive, so the order can change with the current culture, but reading
            ' does not depend on it.
            Array.Sort(strKeywords)

            Dim oListEntry As SpecificTextFieldListEntry
            Dim strCurrentKey As String

            For Each strCurrentKey In strKeywords
                oListEntry = New SpecificTextFieldListEntry()
                oListEntry.Key = strCurrentKey
                ' DirectCast throws InvalidCastException if a stored value is not a
                ' SpecificTextField; Nothing passes through and is written as an entry without a
                ' usable value.
                oListEntry.Value = DirectCast(MyBase.Item(strCurrentKey), SpecificTextField)
                Me.HashtableSerializer.Serialize(writer, oListEntry)
            Next

        End Sub

        Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)

            If reader Is Nothing Then Return

            ' An empty wrapper element is stepped over, and the table keeps its current content.
            If reader.IsEmptyElement Then
                reader.Read()
                Return
            End If

            reader.Read()
            reader.MoveToContent()

            Dim oListEntry As SpecificTextFieldListEntry
            ' The loop ends at the first node with another name, and ReadEndElement then throws
            ' unless that node is the wrapper's closing tag.
            While ((Not reader.EOF) AndAlso (reader.Name = "SpecificTextFieldListEntry"))
                oListEntry = DirectCast(Me.HashtableSerializer.Deserialize(reader), SpecificTextFieldListEntry)
                ' Add throws on a duplicate or Nothing key, and read entries join what the table
                ' already holds.
                Me.Add(oListEntry.Key, oListEntry.Value)
                reader.MoveToContent()
            End While
            reader.ReadEndElement()

        End Sub


        Private HashtableSerializer As XmlSerializer

    End Class
#End Region

End Namespace
