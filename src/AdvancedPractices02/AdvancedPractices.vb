Imports Torrelio.QuestTool.Assessment.AssessmentFilesInfo
Imports Torrelio.QuestTool.Assessment.Documents
Imports Torrelio.QuestTool.Assessment.Languages
Imports Torrelio.QuestTool.Generic.Text
Imports Torrelio.QuestTool.Generic.Structure

Namespace AdvancedPractices02

''' <summary>
''' This is a plain holder for one practice, and every field starts as Nothing. Name and Description
''' return the stored dictionary itself, so changes made through the getter change this practice.
''' </summary>
Public Class AdvancedPractice
    Private APProcessID As String
    Private APPaID As String
    Private APGpID As String
    Private APFieldID As String
    Private APPopUpIdName As String
    Private APPopUpTypeName As String
    Private APPopUpIdDesc As String
    Private APPopUpTypeDesc As String
    Private APGpDesc As LanguageDependentTextsDictionary


    ''' <summary>
    ''' Der übersetzbare Name der Advanced Practice, wie er als Eintrag in der Advanced Practices Checkboxliste 
    ''' des GpPa Comments angezeichtet und auch in den Filter übernommen wird.
    ''' </summary>
    Private APGpName As LanguageDependentTextsDictionary


    Public Property AdvancedPracticePopUpIdName() As String
        Get
            Return Me.APPopUpIdName
        End Get
        Set(ByVal Value As String)
            Me.APPopUpIdName = Value
        End Set
    End Property

    Public Property AdvancedPracticePopUpTypeName() As String
        Get
            Return Me.APPopUpTypeName
        End Get
        Set(ByVal Value As String)
            Me.APPopUpTypeName = Value
        End Set
    End Property

    Public Property AdvancedPracticePopUpIdDesc() As String
        Get
            Return Me.APPopUpIdDesc
        End Get
        Set(ByVal Value As String)
            Me.APPopUpIdDesc = Value
        End Set
    End Property

    Public Property AdvancedPracticePopUpTypeDesc() As String
        Get
            Return Me.APPopUpTypeDesc
        End Get
        Set(ByVal Value As String)
            Me.APPopUpTypeDesc = Value
        End Set
    End Property

    Public Property AdvancedPracticeFieldId() As String
        Get
            Return Me.APFieldID
        End Get
        Set(ByVal Value As String)
            Me.APFieldID = Value
        End Set
    End Property

    Public Property AdvancedPracticeProcessId() As String
        Get
            Return Me.APProcessID
        End Get
        Set(ByVal Value As String)
            Me.APProcessID = Value
        End Set
    End Property

    Public Property AdvancedPracticePaId() As String
        Get
            Return Me.APPaID
        End Get
        Set(ByVal Value As String)
            Me.APPaID = Value
        End Set
    End Property

    Public Property AdvancedPracticeGpId() As String
        Get
            Return Me.APGpID
        End Get
        Set(ByVal Value As String)
            Me.APGpID = Value
        End Set
    End Property

    Public Property Name() As LanguageDependentTextsDictionary
        Get
            Return Me.APGpName
        End Get
        Set(ByVal value As LanguageDependentTextsDictionary)
            Me.APGpName = value
        End Set
    End Property


    Public Property Description() As LanguageDependentTextsDictionary
        Get
            Return Me.APGpDesc
        End Get
        Set(ByVal value As LanguageDependentTextsDictionary)
            Me.APGpDesc = value
        End Set
    End Property

End Class

''' <summary>
''' This holds one key/value pair as written and read by AdvancedPracticesDictionary. The Key is the
''' dictionary key, and nothing links it to the practice's own IDs.
''' </summary>
Public Class AdvancedPracticeListEntry
    Private ListEntryKey As String
    Private ListEntryValue As AdvancedPractice

    Public Property Key() As String
        Get
            Return Me.ListEntryKey
        End Get
        Set(ByVal value As String)
            Me.ListEntryKey = value
        End Set
    End Property

    Public Property Value() As AdvancedPractice
        Get
            Return Me.ListEntryValue
        End Get
        Set(ByVal value As AdvancedPractice)
            Me.ListEntryValue = value
        End Set
    End Property

End Class

''' <summary>
''' A class of the same name exists in AssessmentFilesInfo. Inside this namespace the name resolves
''' to this class, which carries the practice list. Code that imports both namespaces must qualify
''' the name to choose between them.
''' </summary>
<CLSCompliant(True)> _
Public Class AdvancedPractices
    Implements IAssessmentPart

    Private APContainedLangs As ContainedLanguages
    Private APList As AdvancedPracticesDictionary
    Private APId As String
    Private APChecksum As String
    Private APRevNumber As Integer
    Private APRevTexts As Integer
    Private APRevStructure As Integer

    Private pSynEditCurrentVersion As String
    Private pSynEditMinVersion As String
    Private pMinToolVersion As String
    Private pToolAssemblyName As String
    Private pTORRELIOIssueVersion As String '#1:#-##, e.g. "3:1-02", so please do not enter the revision number here!
    Private pTORRELIOIssueDate As String ' yyyy-mm-dd
    Private pTORRELIOIssueRevNumber As Integer

    Public Property ContainedLanguages() As ContainedLanguages
        Get
            Return Me.APContainedLangs
        End Get
        Set(ByVal value As ContainedLanguages)
            Me.APContainedLangs = value
        End Set
    End Property

    ''' <summary>
    ''' No constructor creates the dictionary, so this is Nothing until it is assigned.
    ''' </summary>
    Public Property AdvancedPracticesList() As AdvancedPracticesDictionary
        Get
            Return Me.APList
        End Get
        Set(ByVal value As AdvancedPracticesDictionary)
            Me.APList = value
        End Set
    End Property

    Public Property AdvancedPracticesId() As String
        Get
            Return Me.APId
        End Get
        Set(ByVal value As String)
            Me.APId = value
        End Set
    End Property

    ''' <summary>
    ''' The three revision numbers are separate fields that start at 0. Nothing here increments them
    ''' or keeps them consistent with each other.
    ''' </summary>
    Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
        Get
            Return Me.APRevNumber
        End Get
        Set(ByVal value As Integer)
            Me.APRevNumber = value
        End Set
    End Property

    Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
        Get
            Return Me.APRevTexts
        End Get
        Set(ByVal value As Integer)
            Me.APRevTexts = value
        End Set
    End Property

    Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
        Get
            Return Me.APRevStructure
        End Get
        Set(ByVal value As Integer)
            Me.APRevStructure = value
        End Set
    End Property

    Public Property Checksum() As String Implements IAssessmentPart.Checksum
        Get
            Return Me.APChecksum
        End Get
        Set(ByVal value As String)
            Me.APChecksum = value
        End Set
    End Property


    ''' <summary>
    ''' Get or Set a string with the current SynEdit Version e.g. "1.2-2014-01-29", which has been used to open and save this document in the current TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
        Get
            Return Me.pSynEditCurrentVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditCurrentVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Get or Set a string with the minimum SynEdit Version e.g. "1.2-2014-01-29", which is able to open a document from this TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
        Get
            Return Me.pSynEditMinVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditMinVersion = value
        End Set
    End Property

    ''' <summary>
    ''' String to check, if the QuestTool Version is compatible to the TORRELIO Issue of the current assessment. 
    ''' Please use the same format like the full SynEdit version e.g. "1.2-2014-01-29"
    '''  </summary>
    ''' <value>The minimum QuestTool version [string]</value>
    ''' <returns>The minimum QuestTool version [string]</returns>
    ''' <remarks>If the QuestTool Version is not fully compatible (but partially) to the assessment, the document may be opened, but will be restricted to read only.</remarks>
    Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
        Get
            Return Me.pMinToolVersion
        End Get
        Set(ByVal value As String)
            Me.pMinToolVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the QuestTool assembly, which can open this document e.g. "Torrelio.QuestTool.Client%"
    '''  </summary>
    ''' <value>The assembly name [string]</value>
    ''' <returns>The assembly name [string]</returns>
    ''' <remarks>This string can be used to restrict the access to the document. Please do not use a heading "." like ".Torrelio.QuestTool.Client%"</remarks>
    Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
        Get
            Return Me.pToolAssemblyName
        End Get
        Set(ByVal value As String)
            Me.pToolAssemblyName = value
        End Set
    End Property

    ''' <summary>
    ''' Issue version of this document e.g. "1.2".
    ''' </summary>
    ''' <value>The TORRELIO Issue Version [string]</value>
    ''' <returns>The TORRELIO Issue Version [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  #1:#-##</remarks>
    Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
        Get
            Return Me.pTORRELIOIssueVersion
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Issue date of this document e.g. "2014-01-29" (YYYY-MM-DD).
    ''' </summary>
    ''' <value>The TORRELIO Issue date as string [string]</value>
    ''' <returns>The TORRELIO Issue date as string [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  yyyy-mm-dd</remarks>
    Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
        Get
            Return Me.pTORRELIOIssueDate
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueDate = value
        End Set
    End Property

    Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
        Get
            Return Me.pTORRELIOIssueRevNumber
        End Get
        Set(ByVal value As Integer)
            Me.pTORRELIOIssueRevNumber = value
        End Set
    End Property

End Class

''' <summary>
''' This class supports two paths: binary serialization through GetObjectData and the protected
''' constructor, and XML through WriteXml and ReadXml.
''' </summary>
<Serializable()> _
<CLSCompliant(True)> _
Public Class AdvancedPracticesDictionary
    Inherits SerializableHashtableDictionary


    Private HashtableSerializer As Xml.Serialization.XmlSerializer


    Sub New()
        MyBase.New()
        ' The serializer is built for AdvancedPracticeListEntry, not for the dictionary, because
        ' WriteXml and ReadXml handle each pair as a separate entry element.
        Me.HashtableSerializer = New Xml.Serialization.XmlSerializer(GetType(AdvancedPracticeListEntry))
    End Sub


#Region "  Serializable implementation  "

    ' the default constructor is used

    ' implement a special constructor for deserialization
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' call the base constructor (mandatory)
        MyBase.New(info, context)
        If info Is Nothing Then
            Throw New ArgumentNullException("info")
        End If
        ' XmlSerializer is not serializable, so GetObjectData leaves it out and it is built anew here.
        Me.HashtableSerializer = New Xml.Serialization.XmlSerializer(GetType(AdvancedPracticeListEntry))
    End Sub

    ' the ISerializable interface implementation
    <Security.Permissions.SecurityPermissionAttribute(Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
    Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        If info Is Nothing Then
            Throw New ArgumentNullException("info")
        End If

        MyBase.GetObjectData(info, context)
    End Sub

#End Region

#Region "  IXmlSerializable implementation  "

    Public Overrides Sub WriteXml(ByVal writer As System.Xml.XmlWriter)
        ' sort all keys
        Dim keyCollection As System.Collections.ICollection = MyBase.Keys
        ' VB declares the upper bound, so this array has Count slots. An empty dictionary gives
        ' bound -1, which is a zero-length array, so no entries are written and the element stays
        ' empty.
        Dim allkeys(Count - 1) As String
        ' Every key must be a String, or copying into the String array fails.
        keyCollection.CopyTo(allkeys, 0)
        ' Sorting makes the output order independent of the hash order, so saving the same content
        ' twice gives the same XML. For example, keys "B" and "A" are written as A, then B.
        ' Array.Sort uses the default culture-sensitive string comparison, so the order can depend
        ' on the current culture.
        Array.Sort(allkeys)

        ' save all the items
        Dim entry As AdvancedPracticeListEntry
        For Each key As String In allkeys
            entry = New AdvancedPracticeListEntry
            entry.Key = key
            ' Every value must be an AdvancedPractice or Nothing. Any other type throws
            ' InvalidCastException here and stops the write partway.
            entry.Value = DirectCast(Me(key), AdvancedPractice)
            Me.HashtableSerializer.Serialize(writer, entry)
        Next
    End Sub

    ''' <summary>
    ''' A Nothing reader returns without reading anything and leaves the dictionary unchanged.
    ''' </summary>
    Public Overrides Sub ReadXml(ByVal reader As System.Xml.XmlReader)
        ' exit if there is no XmlReader
        If reader Is Nothing Then Exit Sub

        ' skip this element if it has no children
        If reader.IsEmptyElement Then
            ' consume the empty element
            reader.Read()
            ' The empty element is consumed so that, as in the non-empty case, the caller's reader
            ' ends up past this element.
            Exit Sub
        End If

        ' to know that no subelement is left we need to 
        ' skip this element...
        reader.Read()
        ' ...and detect when it is the associated end element 
        ' or the beginning of a subelement
        reader.MoveToContent()

        ' now we can loop until we reach the end element corresponding 
        ' to this object; note that we assume that child elements 
        ' are within the same depth level as this element
        Dim entry As AdvancedPracticeListEntry
        ' The loop ends at the first node not named AdvancedPracticeListEntry. XmlSerializer uses
        ' the type name as the root element by default, so this name comes from the entry class,
        ' and renaming that class makes files written earlier unreadable. Any other child element
        ' also stops the loop, and ReadEndElement below then throws because the reader is not on
        ' an end tag.
        Do While Not (reader.EOF) AndAlso reader.Name = "AdvancedPracticeListEntry"
            ' Deserialize consumes the whole entry element and leaves the reader after its end
            ' tag.
            entry = DirectCast(Me.HashtableSerializer.Deserialize(reader), AdvancedPracticeListEntry)
            ' Entries are added to whatever the dictionary already holds. Nothing is cleared
            ' before reading.
            Add(entry.Key, entry.Value)
            ' This skips whitespace and comments between entries so the name test sees the next
            ' element or the end tag.
            reader.MoveToContent()
        Loop

        ' consume the end element
        reader.ReadEndElement()
    End Sub

#End Region

End Class
End Namespace
