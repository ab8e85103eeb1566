' Holds the charting part of an assessment and the keyed dictionary its charts live in.
' AssessmentCharts stores the IAssessmentPart header data, the chart dictionary, the legend
' dictionary and the contained languages, all as plain assigned references.
' AssessmentChartsDictionary writes each entry as an AssessmentChartsListEntry element through its
' own XmlSerializer, in sorted key order, and reads the same element sequence back with Add, so
' the written element name and the name ReadXml checks must stay in step.
Imports Torrelio.QuestTool.Assessment.Languages
Imports System.Xml
Imports System.Xml.Serialization

Namespace Charting
<CLSCompliant(True)> _
Public Class AssessmentCharts
    Implements IAssessmentPart

    Dim chartAssessmentChartsId As String
    Dim chartChecksum As String
    Dim chartRevNr As Integer
    Dim chartRevNrTexts As Integer
    Dim chartRevNrStructure As Integer
    ''' <summary>
    ''' The chart and legend dictionaries start as Nothing; callers must assign them before adding
    ''' entries.
    ''' </summary>
    Dim chartAssessmentCharts As AssessmentChartsDictionary
    Dim chartLanguages As ContainedLanguages

    Dim pLegendDefinitions As ChartLegendDictionary

    Dim pSynEditCurrentVersion As String
    Dim pSynEditMinVersion As String
    Dim pMinToolVersion As String
    Dim pToolAssemblyName As String
    Dim pTORRELIOIssueVersion As String
    Dim pTORRELIOIssueDate As String
    Dim pTORRELIOIssueRevNumber As Integer


    Public Property AssessmentChartsId() As String
        Get
            AssessmentChartsId = chartAssessmentChartsId
        End Get
        Set(ByVal Value As String)
            chartAssessmentChartsId = Value
        End Set
    End Property

    Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
        Get
            RevNumber = chartRevNr
        End Get
        Set(ByVal Value As Integer)
            chartRevNr = Value
        End Set
    End Property

    Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
        Get
            RevNumberTextsChanged = chartRevNrTexts
        End Get
        Set(ByVal Value As Integer)
            chartRevNrTexts = Value
        End Set
    End Property

    Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
        Get
            RevNumberStructureChanged = chartRevNrStructure
        End Get
        Set(ByVal Value As Integer)
            chartRevNrStructure = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored reference itself, so a caller that changes the returned object changes
    ''' this part's languages.
    ''' </summary>
    Public Property ContainedLanguages() As ContainedLanguages
        Get
            Return chartLanguages
        End Get
        Set(ByVal Value As ContainedLanguages)
            chartLanguages = Value
        End Set
    End Property


    Public Property AssessmentChartsList() As AssessmentChartsDictionary
        Get
            Return chartAssessmentCharts
        End Get
        Set(ByVal Value As AssessmentChartsDictionary)
            chartAssessmentCharts = Value
        End Set
    End Property

    Public Property LegendDefinitions() As ChartLegendDictionary
        Get
            Return Me.pLegendDefinitions
        End Get
        Set(value As ChartLegendDictionary)
            Me.pLegendDefinitions = value
        End Set
    End Property

    Public Property Checksum() As String Implements IAssessmentPart.Checksum
        Get
            Checksum = chartChecksum
        End Get
        Set(ByVal Value As String)
            chartChecksum = Value
        End Set
    End Property

    Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
        Get
            Return pSynEditCurrentVersion
        End Get
        Set(ByVal Value As String)
            pSynEditCurrentVersion = Value
        End Set
    End Property

    Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
        Get
            Return pSynEditMinVersion
        End Get
        Set(ByVal Value As String)
            pSynEditMinVersion = Value
        End Set
    End Property

    Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
        Get
            Return pMinToolVersion
        End Get
        Set(ByVal Value As String)
            pMinToolVersion = Value
        End Set
    End Property

    Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
        Get
            Return pToolAssemblyName
        End Get
        Set(ByVal Value As String)
            pToolAssemblyName = Value
        End Set
    End Property

    Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
        Get
            Return pTORRELIOIssueVersion
        End Get
        Set(ByVal Value As String)
            pTORRELIOIssueVersion = Value
        End Set
    End Property

    Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
        Get
            Return pTORRELIOIssueDate
        End Get
        Set(ByVal Value As String)
            pTORRELIOIssueDate = Value
        End Set
    End Property

    Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
        Get
            Return pTORRELIOIssueRevNumber
        End Get
        Set(ByVal Value As Integer)
            pTORRELIOIssueRevNumber = Value
        End Set
    End Property

End Class

''' <summary>
''' Marked Serializable for runtime serialization, while XML output and input go through the
''' WriteXml and ReadXml overrides below.
''' </summary>
<Serializable()> _
    <CLSCompliant(True)> _
    Public Class AssessmentChartsDictionary
  Inherits SerializableHashtableDictionary
  ''' <summary>
  ''' One XmlSerializer per dictionary, built for the entry type; both constructors set it,
  ''' otherwise WriteXml and ReadXml would fail with NullReferenceException.
  ''' </summary>
  Private HashtableSerializer As XmlSerializer
  Public Sub New()
    HashtableSerializer = New XmlSerializer(GetType(AssessmentChartsListEntry))
  End Sub

  ''' <summary>
  ''' Runtime deserialization constructor; VB requires MyBase.New first, so the base constructor has
  ''' already received info before the Nothing check runs.
  ''' </summary>
  Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
    MyBase.New(info, context)
    If info Is Nothing Then
      Throw New ArgumentNullException("info")
    End If
    ' XmlSerializer is not serializable, so GetObjectData leaves it out and it is built anew here.
    HashtableSerializer = New XmlSerializer(GetType(AssessmentChartsListEntry))
  End Sub

  ''' <summary>
  ''' Callers need SerializationFormatter permission; the method adds nothing beyond the Nothing
  ''' check and the base call.
  ''' </summary>
  <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, _
   SerializationFormatter:=True)> _
  Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                                     ByVal context As System.Runtime.Serialization.StreamingContext)
    If info Is Nothing Then
      Throw New ArgumentNullException("info")
    End If
    MyBase.GetObjectData(info, context)
  End Sub

  ''' <summary>
  ''' Writes one entry element per key with no surrounding element; the writer's caller supplies the
  ''' container element.
  ''' </summary>
  Public Overrides Sub WriteXml(ByVal writer As XmlWriter)
    Dim keyCollection As Collections.ICollection = Keys
    ' Count - 1 sizes the array to exactly Count items; an empty dictionary gives Dim
    ' keysArray(-1), a zero-length array, and nothing is written.
    Dim keysArray(Count - 1) As String
    keyCollection.CopyTo(keysArray, 0)
    ' Sorting makes the output independent of hash order: keys "b" and "a" are written as "a" then
    ' "b". Array.Sort on strings uses the current culture's comparison.
    Array.Sort(keysArray)
    For Each key As String In keysArray
      Dim le As New AssessmentChartsListEntry()
      le.Key = key
      ' CType throws InvalidCastException if a stored value is not an AssessmentChart.
      le.Value = CType(Item(key), AssessmentChart)
      HashtableSerializer.Serialize(writer, le)
    Next
  End Sub
  Public Overrides Sub ReadXml(ByVal reader As XmlReader)
    If Not reader Is Nothing Then
      ' An empty container element has no end tag; reading past it and returning keeps
      ' ReadEndElement from failing.
      If reader.IsEmptyElement Then
        reader.Read()
        Exit Sub
      End If
      ' Steps into the first child and skips whitespace so reader.Name is an element name.
      reader.Read()
      reader.MoveToContent()
      ' Deserialize advances past each entry, so the loop stops at the first element with another
      ' name or at the container's end tag.
      While Not reader.EOF AndAlso reader.Name = "AssessmentChartsListEntry"
        Dim le As AssessmentChartsListEntry = CType(HashtableSerializer.Deserialize(reader), AssessmentChartsListEntry)
        Add(le.Key, le.Value)
        reader.MoveToContent()
      End While
      ' Consumes the container's end tag; if the loop stopped at another element, this throws
      ' XmlException.
      reader.ReadEndElement()
    End If
  End Sub

End Class
End Namespace
