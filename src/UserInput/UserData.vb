' Holds a set of assessment data as one serializable object graph: UserData gathers revision
' counters, version and date stamps, registration key lists, a document list, GQ values and a
' string-keyed dictionary of assessed processes. UserDataProcessesDictionary writes its entries to
' XML by sorting the keys and serializing each one as a UserDataProcessListEntry, and ReadXml
' rebuilds the dictionary from that same sequence. Each dictionary instance owns one
' XmlSerializer, built in both constructors and shared by every entry it writes or reads. ReadXml
' expects the reader on the dictionary's wrapper element and leaves it past that element's end
' tag.
Imports Torrelio.QuestTool.Assessment.DocumentList
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Assessment.UserInput.RegisteredMasters

Namespace UserInput
#Region "User Data Class"
    ''' <summary>
    ''' Every member is a plain get/set pair over a private field with no checks, so keeping the
    ''' fields consistent with each other is left to callers.
    ''' </summary>
    <CLSCompliant(True)>
    Public Class UserData
        Implements IAssessmentPart

        ''' <summary>
        ''' No constructor is declared, so every reference field starts as Nothing and every Integer
        ''' as 0 until a caller assigns it; code reading a list or dictionary property must allow
        ''' for Nothing.
        ''' </summary>
        Private userDataUserDataId As String
        Private userDataProcessesList As UserDataProcessesDictionary
        Private userDataGQList As UserDataListGQ
        Private userDataChecksum As String
        Private userDataPassPhrase As String
        ''' <summary>
        ''' Three separate revision counters back RevNumber, RevNumberTextsChanged and
        ''' RevNumberStructureChanged; this class never increments any of them.
        ''' </summary>
        Private userDataRevNumber As Integer
        Private userDataRevTexts As Integer
        Private userDataRevStructure As Integer
        Private UserDataAssessmentNote As String
        Private UserDataMaxCapabilityLevel As String
        Private UserDataAssessmentName As String
        Private UserDataRatingScaleType As String
        Private UserDataCreator As String
        Private UserDataLastChangedUser As String
        ''' <summary>
        ''' Dates and versions are stored as strings, so this class neither parses nor checks their
        ''' format.
        ''' </summary>
        Private UserDataLastChangedDate As String
        ''' <summary>
        ''' A string rather than a Boolean, so which spellings mean read-only is decided by the code
        ''' that reads it.
        ''' </summary>
        Private UserDataAssessmentReadOnly As String
        Private UserDataSpellingLanguage As String
        Private pSynEditCurrentVersion As String
        Private pSynEditMinVersion As String
        Private pMinToolVersion As String
        Private pToolAssemblyName As String
        Private pTORRELIOIssueVersion As String
        Private pTORRELIOIssueDate As String
        Private pTORRELIOIssueRevNumber As Integer
        Private userDataLastSavedToolVersion As String
        Private _LastSavedToolDate As String
        Private _ConcatenatorDate As String
        Private _ConcatenatorLastEdited As String
        Private _ConcatenatorVersion As String
        Private _ConcatenatorLastEditedVersion As String
        Private _SynEditLastEdited As String
        ''' <summary>
        ''' Typed as DocumentList.DocumentList because the bare name is shared by the imported
        ''' namespace, the class in it and this class's own property.
        ''' </summary>
        Private pDocumentList As DocumentList.DocumentList
        ''' <summary>
        ''' Both key list holders stay Nothing until assigned; nothing in this class creates them or
        ''' their MasterKeyList.
        ''' </summary>
        Private _RegisteredMasterKeys As RegisteredMasterKeys
        Private _RegisteredConcatenatorKeys As RegisteredConcatenatorKeys
        Private pOptionalTextField As String
        ' De registration key voor de Master Tool 
        ''' <summary>
        '''  Registered Master Tool Keys and User
        ''' </summary>
        ''' <value>List of registered Master Tool Keys and User</value>
        ''' <returns>List of registered Master Tool Keys and User</returns>
        ''' <remarks>Used for reading and writing the key</remarks>
        Public Property RegisteredMasterKeys() As RegisteredMasterKeys
            Get
                ' Returns the held object itself, so a caller that edits its MasterKeyList changes
                ' what this UserData holds.
                Return _RegisteredMasterKeys
            End Get
            Set(value As RegisteredMasterKeys)
                _RegisteredMasterKeys = value
            End Set
        End Property
        ''' <summary>
        '''  Registered Concatenator Tool Keys and User
        ''' </summary>
        ''' <value>List of registered Concatenator Tool Keys and User</value>
        ''' <returns>List of registered Concatenator Tool Keys and User</returns>
        ''' <remarks>Used for reading and writing the key</remarks>
        Public Property RegisteredConcatenatorKeys() As RegisteredConcatenatorKeys
            Get
                Return _RegisteredConcatenatorKeys
            End Get
            Set(value As RegisteredConcatenatorKeys)
                _RegisteredConcatenatorKeys = value
            End Set
        End Property

        ''' <summary>
        ''' The four concatenator stamps are independent strings; setting one does not update or
        ''' check the others.
        ''' </summary>
        Public Property ConcatenatorDate() As String
            Get
                Return _ConcatenatorDate
            End Get
            Set(value As String)
                _ConcatenatorDate = value
            End Set
        End Property

        Public Property ConcatenatorLastEdited() As String
            Get
                Return _ConcatenatorLastEdited
            End Get
            Set(value As String)
                _ConcatenatorLastEdited = value
            End Set
        End Property

        Public Property ConcatenatorVersion() As String
            Get
                Return _ConcatenatorVersion
            End Get
            Set(value As String)
                _ConcatenatorVersion = value
            End Set
        End Property

        Public Property ConcatenatorLastEditedVersion() As String
            Get
                Return _ConcatenatorLastEditedVersion
            End Get
            Set(value As String)
                _ConcatenatorLastEditedVersion = value
            End Set
        End Property

        ''' <summary>
        ''' Id of user data
        ''' </summary>
        ''' <value>Id of this UUID is equal to the userdataid</value>
        ''' <returns>ID of this userdata object</returns>
        ''' <remarks>Used for reading and writing the UUID</remarks>
        Public Property UserDataId() As String
            Get
                ' No uniqueness or format check is made; the id is exactly the string last
                ' assigned.
                Return userDataUserDataId
            End Get
            Set(ByVal value As String)
                userDataUserDataId = value
            End Set
        End Property

        ''' <summary>
        ''' RevNumber Data
        ''' </summary>
        ''' <value>Revision number</value>
        ''' <returns>Revision number</returns>
        ''' <remarks>Used for reading and writing the revision number or structure changed</remarks>
        Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
            Get
                ' RevNumber, RevNumberTextsChanged and RevNumberStructureChanged each implement an
                ' IAssessmentPart member, so code holding only the interface reads and writes
                ' these same fields.
                Return userDataRevNumber
            End Get
            Set(ByVal value As Integer)
                userDataRevNumber = value
            End Set
        End Property

        Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
            Get
                Return userDataRevTexts
            End Get
            Set(ByVal value As Integer)
                userDataRevTexts = value
            End Set
        End Property

        Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
            Get
                Return userDataRevStructure
            End Get
            Set(ByVal value As Integer)
                userDataRevStructure = value
            End Set
        End Property

        ''' <summary>
        ''' Assessment note 
        ''' </summary>
        ''' <value>Description</value>
        ''' <returns>Description</returns>
        ''' <remarks>Used only to reporting annotations.</remarks>
        Public Property AssessmentNote() As String
            Get
                Return UserDataAssessmentNote
            End Get
            Set(ByVal value As String)
                UserDataAssessmentNote = value
            End Set
        End Property

        ''' <summary>
        ''' Process entries are keyed by string; the dictionary's WriteXml emits them in sorted key
        ''' order, so the saved output does not depend on hashtable order.
        ''' </summary>
        Public Property UserDataListProcesses() As UserDataProcessesDictionary
            Get
                Return userDataProcessesList
            End Get
            Set(ByVal value As UserDataProcessesDictionary)
                userDataProcessesList = value
            End Set
        End Property
        ''' <summary>
        ''' GQ values are kept in an ArrayList inside UserDataListGQ, not in a keyed dictionary like
        ''' the processes.
        ''' </summary>
        Public Property UserDataListGQ() As UserDataListGQ
            Get
                Return userDataGQList
            End Get
            Set(ByVal value As UserDataListGQ)
                userDataGQList = value
            End Set
        End Property

        ''' <summary>
        ''' List of all documents
        ''' </summary>
        ''' <value>Document list</value>
        ''' <returns>Document list</returns>
        Public Property DocumentList() As DocumentList.DocumentList
            Get
                Return pDocumentList
            End Get
            Set(ByVal value As DocumentList.DocumentList)
                pDocumentList = value
            End Set
        End Property

        ''' <summary>
        ''' Checksum data
        ''' </summary>
        ''' <value>Checksum</value>
        ''' <returns>Checksum</returns>
        ''' <remarks>Used for reading and writing the checksum</remarks>
        Public Property Checksum() As String Implements IAssessmentPart.Checksum
            Get
                ' Stored as given: this class neither computes nor verifies the checksum.
                Return userDataChecksum
            End Get
            Set(ByVal value As String)
                userDataChecksum = value
            End Set
        End Property

        Public Property PassPhrase() As String
            Get
                Return userDataPassPhrase
            End Get
            Set(ByVal value As String)
                userDataPassPhrase = value
            End Set
        End Property

        ''' <summary>
        ''' Held as text rather than a number, so nothing here limits its range.
        ''' </summary>
        Public Property MaxCapabilityLevel() As String
            Get
                Return UserDataMaxCapabilityLevel
            End Get
            Set(ByVal Value As String)
                UserDataMaxCapabilityLevel = Value
            End Set
        End Property

        Public Property AssessmentName() As String
            Get
                Return UserDataAssessmentName
            End Get
            Set(ByVal Value As String)
                UserDataAssessmentName = Value
            End Set
        End Property

        Public Property RatingScaleType() As String
            Get
                Return UserDataRatingScaleType
            End Get
            Set(ByVal Value As String)
                UserDataRatingScaleType = Value
            End Set
        End Property

        Public Property Creator() As String
            Get
                Return UserDataCreator
            End Get
            Set(ByVal Value As String)
                UserDataCreator = Value
            End Set
        End Property

        Public Property LastChangedUser() As String
            Get
                Return UserDataLastChangedUser
            End Get
            Set(ByVal Value As String)
                UserDataLastChangedUser = Value
            End Set
        End Property

        Public Property LastChangedDate() As String
            Get
                Return UserDataLastChangedDate
            End Get
            Set(ByVal Value As String)
                UserDataLastChangedDate = Value
            End Set
        End Property

        Public Property AssessmentReadOnly() As String
            Get
                Return UserDataAssessmentReadOnly
            End Get
            Set(ByVal Value As String)
                UserDataAssessmentReadOnly = Value
            End Set
        End Property

        Public Property SpellingLanguage() As String
            Get
                Return UserDataSpellingLanguage
            End Get
            Set(ByVal Value As String)
                UserDataSpellingLanguage = Value
            End Set
        End Property


        ''' <summary>
        ''' Used as data from CSV input.
        ''' </summary>
        ''' <value>String value Optional text field</value>
        ''' <returns>String Optional text field</returns>
        Public Property OptionalTextField() As String
            Get
                Return pOptionalTextField
            End Get
            Set(ByVal value As String)
                pOptionalTextField = value
            End Set
        End Property


        Public Property LastSavedToolVersion() As String
            Get
                Return userDataLastSavedToolVersion
            End Get
            Set(ByVal Value As String)
                userDataLastSavedToolVersion = Value
            End Set
        End Property

        Public Property LastSavedToolDate() As String
            Get
                Return _LastSavedToolDate
            End Get
            Set(ByVal Value As String)
                _LastSavedToolDate = Value
            End Set
        End Property


        Public Property SynEditLastEdited() As String
            Get
                Return _SynEditLastEdited
            End Get
            Set(ByVal Value As String)
                _SynEditLastEdited = Value
            End Set
        End Property

        ''' <summary>
        ''' Like the other IAssessmentPart members below, this is a plain pass-through to one
        ''' private field; the interface adds no logic.
        ''' </summary>
        Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
            Get
                Return pSynEditCurrentVersion
            End Get
            Set(ByVal value As String)
                pSynEditCurrentVersion = value
            End Set
        End Property

        Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
            Get
                Return pSynEditMinVersion
            End Get
            Set(ByVal value As String)
                pSynEditMinVersion = value
            End Set
        End Property

        Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
            Get
                Return pMinToolVersion
            End Get
            Set(ByVal value As String)
                pMinToolVersion = value
            End Set
        End Property

        Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
            Get
                Return pToolAssemblyName
            End Get
            Set(ByVal value As String)
                pToolAssemblyName = value
            End Set
        End Property

        Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
            Get
                Return pTORRELIOIssueVersion
            End Get
            Set(ByVal value As String)
                pTORRELIOIssueVersion = value
            End Set
        End Property

        Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
            Get
                Return pTORRELIOIssueDate
            End Get
            Set(ByVal value As String)
                pTORRELIOIssueDate = value
            End Set
        End Property

        ''' <summary>
        ''' The only Integer among the issue stamps; its version and date companions are strings.
        ''' </summary>
        Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
            Get
                Return pTORRELIOIssueRevNumber
            End Get
            Set(ByVal value As Integer)
                pTORRELIOIssueRevNumber = value
            End Set
        End Property

    End Class
#End Region

#Region "User Data List GQ Class"
    <CLSCompliant(True)>
    Public Class UserDataListGQ
        Private UDGQValues As ArrayList
        ''' <summary>
        ''' XmlElement with a type makes XmlSerializer write each item as its own element with no
        ''' wrapping array element, and it accepts only GQuserValues items in the list.
        ''' </summary>
        <XmlElement(GetType(GQuserValues))>
        Public Property GQuserValues() As ArrayList
            Get
                Return UDGQValues
            End Get
            Set(ByVal value As ArrayList)
                UDGQValues = value
            End Set
        End Property
    End Class
#End Region

#Region "User Data Class List implementation"
    ''' <summary>
    ''' A string-keyed table of AssessedProcessEntry values that supports runtime serialization
    ''' through the info/context constructor and GetObjectData, and XML through WriteXml and
    ''' ReadXml.
    ''' </summary>
    <CLSCompliant(True)>
    <Serializable()>
    Public Class UserDataProcessesDictionary
        Inherits SerializableHashtableDictionary

        ''' <summary>
        ''' Built once per instance for UserDataProcessListEntry and reused for every entry written
        ''' or read, rather than creating one XmlSerializer per entry.
        ''' </summary>
        Private HashtableSerializer As XmlSerializer

        Public Sub New()
            MyBase.New()
            HashtableSerializer = New XmlSerializer(GetType(UserDataProcessListEntry))
        End Sub

        ' This constructor is used when the class is deserialized
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            ' VB requires the base constructor call to come first, so the null check can only
            ' follow it.
            If info Is Nothing Then Throw New ArgumentNullException("info")

            ' XmlSerializer is not serializable, so GetObjectData leaves it out and it is built anew here.
            Me.HashtableSerializer = New XmlSerializer(GetType(UserDataProcessListEntry))
        End Sub


        ' This method is used when serializing an object
        <System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
        Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' Adds no data of its own beyond the base call.
            If info Is Nothing Then Throw New ArgumentNullException("info")
            MyBase.GetObjectData(info, context)
        End Sub


        ''' <summary>
        ''' Writes one UserDataProcessListEntry element per key and no enclosing element; the
        ''' wrapper around them is left to the caller, and ReadXml later steps into it.
        ''' </summary>
        Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)
            Dim keyCollection As ICollection = MyBase.Keys()
            ' The size is given as the VB upper bound Count - 1; with zero entries this declares
            ' keysArray(-1), an empty array, so nothing is written.
            Dim keysArray(Me.Count - 1) As String
            ' Copying into a String array requires every key to be a String; any other key type
            ' makes CopyTo throw.
            keyCollection.CopyTo(keysArray, 0)
            ' Sorting uses the default culture-aware string order, so keys PR2, PR10 and PR1 are
            ' written as PR1, PR10, PR2, the same each time regardless of hashtable order.
            Array.Sort(keysArray)

            For Each key As String In keysArray
                Dim pListEntry As New UserDataProcessListEntry
                pListEntry.Key = key
                ' Each value must be an AssessedProcessEntry; a value of another type makes CType
                ' throw InvalidCastException, and writing stops partway.
                pListEntry.Value = CType(Me.Item(key), AssessedProcessEntry)
                Me.HashtableSerializer.Serialize(writer, pListEntry)
            Next
        End Sub


        ''' <summary>
        ''' Adds the entries it reads to whatever the dictionary already holds; it does not clear
        ''' existing keys first.
        ''' </summary>
        Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)
            Dim listEntry As UserDataProcessListEntry
            ' A Nothing reader is ignored and the dictionary is left unchanged.
            If (reader IsNot Nothing) Then
                ' An empty wrapper, such as a self-closed element, has no entries; reading past it
                ' keeps the reader in step for the caller.
                If reader.IsEmptyElement Then
                    reader.Read()
                    Exit Sub
                End If

                ' Steps off the wrapper's start tag; MoveToContent then skips whitespace and
                ' comments to the first entry or to the end tag.
                reader.Read()
                reader.MoveToContent()

                ' The loop stops at the first node that is not a UserDataProcessListEntry element,
                ' normally the wrapper's end tag; Deserialize consumes each entry including its
                ' end tag.
                Do While (Not reader.EOF) AndAlso (reader.Name = "UserDataProcessListEntry")
                    listEntry = CType(Me.HashtableSerializer.Deserialize(reader), UserDataProcessListEntry)
                    ' Add is inherited, so what a repeated key does is decided by the base class.
                    Me.Add(listEntry.Key, listEntry.Value)
                    reader.MoveToContent()
                Loop

                ' Consumes the wrapper's end tag; if a different element stopped the loop,
                ' ReadEndElement throws XmlException.
                reader.ReadEndElement()
            End If
        End Sub

    End Class

#End Region

#Region "UserDataProcessListEntry Class"
    ''' <summary>
    ''' A key/value carrier used for XML only, since XmlSerializer cannot serialize a dictionary
    ''' directly; WriteXml builds one per entry and ReadXml unpacks it.
    ''' </summary>
    Public Class UserDataProcessListEntry

        Private ListEntryKey As String
        Private ListEntryValue As AssessedProcessEntry

        Public Property Key() As String
            Get
                Return Me.ListEntryKey
            End Get
            Set(ByVal value As String)
                Me.ListEntryKey = value
            End Set
        End Property

        Public Property Value() As AssessedProcessEntry
            Get
                Return Me.ListEntryValue
            End Get
            Set(ByVal value As AssessedProcessEntry)
                Me.ListEntryValue = value
            End Set
        End Property

    End Class
#End Region

End Namespace
