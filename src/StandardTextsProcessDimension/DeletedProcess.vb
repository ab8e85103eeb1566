' Records processes by id in a hashtable-based dictionary that round-trips to XML.
' DeletedProcessesDictionary writes each pair by wrapping it in a DeletedProcessListEntry and
' serializing that with a serializer created in both constructors, and it reads the same elements
' back into the dictionary. DeletedProcess itself holds only the process id.
Namespace StandardTextsProcessDimension

    <CLSCompliant(True)> _
    Public Class DeletedProcess

        ''' <summary>
        ''' The entry key that the dictionary stores this under is kept separately and need not
        ''' equal this id; nothing here compares them.
        ''' </summary>
        Private DPProcessId As String

        ''' <summary>
        ''' The unique Id of the process.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ProcessId() As String
            Get
                Return DPProcessId
            End Get
            Set(ByVal Value As String)
                DPProcessId = Value
            End Set
        End Property
    End Class

    <Serializable(), CLSCompliant(True)> _
    Public Class DeletedProcessesDictionary : Inherits SerializableHashtableDictionary

        ''' <summary>
        ''' Created per instance for DeletedProcessListEntry only; GetObjectData adds nothing for
        ''' it, so the protected constructor has to rebuild it.
        ''' </summary>
        Private HashtableSerializer As Xml.Serialization.XmlSerializer

        'Konstruktor
        Public Sub New()
            MyBase.New()
            HashtableSerializer = New Xml.Serialization.XmlSerializer(GetType(DeletedProcessListEntry))
        End Sub

        'Deserialisierungskonstruktor
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)

            MyBase.New(info, context)

            'deserialize fields
            If info Is Nothing Then
                Throw New System.ArgumentNullException("info")
            End If

            'create Serializer
            HashtableSerializer = New Xml.Serialization.XmlSerializer(GetType(DeletedProcessListEntry))
        End Sub

        'GetObjectDatas Member zum serialisieren, muss immer mit Demand Attributen versehen sein !!!
        <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
        Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)

            If info Is Nothing Then
                Throw New System.ArgumentNullException("info")
            End If

            MyBase.GetObjectData(info, context)

        End Sub

        Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)

            Dim listentrykeys As System.Collections.ICollection = MyBase.Keys
            ' The keys are copied out so they can be sorted; Count 0 gives a zero-length array and
            ' empty output, and a key that is not a String makes the copy throw.
            Dim listentrykeysarray(Me.Count - 1) As String
            listentrykeys.CopyTo(listentrykeysarray, 0)
            Array.Sort(listentrykeysarray)

            For Each listentrykey As String In listentrykeysarray
                Dim entry As DeletedProcessListEntry = New DeletedProcessListEntry()
                entry.Key = listentrykey
                ' CType throws if a stored value is not a DeletedProcess, which stops the write
                ' part way through.
                entry.Value = CType(Me.Item(listentrykey), DeletedProcess)
                HashtableSerializer.Serialize(writer, entry)
            Next

        End Sub

        Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)

            If (reader) Is Nothing Then Exit Sub
            Dim wasempty As Boolean = reader.IsEmptyElement
            ' For a self-closing wrapper element, the reader is moved past it and the dictionary
            ' is left unchanged.
            If wasempty Then
                reader.Read()
                Exit Sub
            End If

            ' Steps from the wrapper start tag to its first child, skipping whitespace, so the
            ' loop starts on an entry.
            reader.Read()
            reader.MoveToContent()

            ' Each pass lets Deserialize consume one whole DeletedProcessListEntry element (the
            ' default element name of that class) and then skips to the next content node; the
            ' loop ends at the wrapper's end tag or at any other element name.
            While Not reader.EOF AndAlso reader.Name = "DeletedProcessListEntry"
                Dim entry As DeletedProcessListEntry = CType(HashtableSerializer.Deserialize(reader), DeletedProcessListEntry)
                Me.Add(entry.Key, entry.Value)
                reader.MoveToContent()
            End While

            reader.ReadEndElement()

        End Sub

    End Class

    Public Class DeletedProcessListEntry

        Private ListEntryKey As String
        Private ListEntryValue As DeletedProcess

        Public Property Key() As String
            Get
                Return Me.ListEntryKey
            End Get
            Set(ByVal Value As String)
                ListEntryKey = Value
            End Set
        End Property

        Public Property Value() As DeletedProcess
            Get
                Return Me.ListEntryValue
            End Get
            Set(ByVal Value As DeletedProcess)
                Me.ListEntryValue = Value
            End Set
        End Property

    End Class

End Namespace
