' Defines a record of three strings (field id, data object id, text) and a string-keyed dictionary
' of them that writes itself to XML as UserValueListEntry elements sorted by key and reads the
' same sequence back. Each dictionary owns one XmlSerializer for the entry type, built in both
' constructors. The entry class is also the shape that GQUserValuesComparer sorts by Key.
Imports System.Xml.Serialization

Namespace UserInput

#Region "User Value Class"
    <Serializable()>
    Public Class UserValue
        Private USVFieldId As String
        Private USVText As String
        Private USVDataObjectID As String

        Public Property UserFieldId() As String
            Get
                Return USVFieldId
            End Get
            Set(ByVal value As String)
                USVFieldId = value
            End Set
        End Property

        Public Property DataObjectId() As String
            Get
                Return USVDataObjectID
            End Get
            Set(ByVal value As String)
                USVDataObjectID = value
            End Set
        End Property

        Public Property TextValue() As String
            Get
                Return USVText
            End Get
            Set(ByVal value As String)
                USVText = value
            End Set
        End Property
    End Class
#End Region

#Region "User Value Dictionary implementation"
    <Serializable()>
    Public Class UserValueDictionary
        Inherits SerializableHashtableDictionary

        ''' <summary>
        ''' One serializer per instance, reused for every UserValueListEntry written or read.
        ''' </summary>
        Private HashtableSerializer As XmlSerializer

        Public Sub New()
            MyBase.New()
            HashtableSerializer = New XmlSerializer(GetType(UserValueListEntry))
        End Sub

        ' This constructor is used when the class is deserialized
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            If info Is Nothing Then Throw New ArgumentNullException("info")

            ' XmlSerializer is not serializable, so GetObjectData leaves it out and it is built anew here.
            Me.HashtableSerializer = New XmlSerializer(GetType(UserValueListEntry))
        End Sub


        ' This method is used when serializing an object
        <System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
        Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            If info Is Nothing Then Throw New ArgumentNullException("info")
            MyBase.GetObjectData(info, context)
        End Sub


        Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)
            Dim keyCollection As ICollection = MyBase.Keys()
            ' With zero entries, keysArray(-1) is an empty array and the loop writes nothing.
            Dim keysArray(Me.Count - 1) As String
            keyCollection.CopyTo(keysArray, 0)
            ' A culture-aware string sort makes the written order repeatable; keys a10 and a2 come
            ' out as a10 then a2 because the characters compare one by one.
            Array.Sort(keysArray)

            For Each key As String In keysArray
                Dim pListEntry As New UserValueListEntry
                pListEntry.Key = key
                ' Values must be UserValue instances; another type makes CType throw partway
                ' through the write.
                pListEntry.Value = CType(Me.Item(key), UserValue)
                Me.HashtableSerializer.Serialize(writer, pListEntry)
            Next
        End Sub


        ''' <summary>
        ''' Appends to the existing content; a Nothing reader does nothing, and a self-closed
        ''' wrapper is stepped over with no entries added.
        ''' </summary>
        Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)
            If (reader IsNot Nothing) Then
                Dim listEntry As UserValueListEntry
                If reader.IsEmptyElement Then
                    reader.Read()
                    Exit Sub
                End If

                reader.Read()
                reader.MoveToContent()

                ' Reads consecutive UserValueListEntry elements; any other element ends the loop,
                ' and ReadEndElement below then throws XmlException because the reader is not on
                ' an end tag.
                Do While (Not reader.EOF) AndAlso (reader.Name = "UserValueListEntry")
                    listEntry = CType(Me.HashtableSerializer.Deserialize(reader), UserValueListEntry)
                    Me.Add(listEntry.Key, listEntry.Value)
                    reader.MoveToContent()
                Loop

                reader.ReadEndElement()
            End If
        End Sub

    End Class
#End Region

#Region "UserValueListEntry Class"
    ''' <summary>
    ''' A key/value carrier that UserValueDictionary writes once per entry, and the type
    ''' GQUserValuesComparer casts to, so the comparer fails on anything else.
    ''' </summary>
    Public Class UserValueListEntry

        Private ListEntryKey As String
        Private ListEntryValue As UserValue

        Public Property Key() As String
            Get
                Return Me.ListEntryKey
            End Get
            Set(ByVal value As String)
                Me.ListEntryKey = value
            End Set
        End Property

        Public Property Value() As UserValue
            Get
                Return Me.ListEntryValue
            End Get
            Set(ByVal value As UserValue)
                Me.ListEntryValue = value
            End Set
        End Property

    End Class
#End Region

End Namespace
