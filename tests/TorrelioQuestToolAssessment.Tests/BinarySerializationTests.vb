Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Torrelio.QuestTool.Assessment.UserInput

''' <summary>
''' Binary serialization of the dictionaries through GetObjectData and their restoring constructors.
''' </summary>
Public Class BinarySerializationTests

#Region "methods"

    ''' <summary>
    ''' The stream is rewound to 0 after writing. Without that, Deserialize would start at the end
    ''' and fail. The cast works because every type tested is a Hashtable.
    ''' </summary>
    Private Shared Function RoundTrip(ByVal dictionary As Hashtable) As Hashtable
        Dim stream As New MemoryStream
        Dim formatter As New BinaryFormatter
        formatter.Serialize(stream, dictionary)
        stream.Position = 0
        Return CType(formatter.Deserialize(stream), Hashtable)
    End Function

    <Fact>
    Public Sub UserValuesRoundTripAndStillWriteXml()
        Dim values As New UserValueDictionary
        values.Add("CLreached", New UserValue With {.UserFieldId = "CLreached", .TextValue = "2"})

        ' Casting to UserValueDictionary fails if the restoring constructor yields a plain
        ' Hashtable.
        Dim back As UserValueDictionary = CType(RoundTrip(values), UserValueDictionary)

        Assert.Equal("2", CType(back("CLreached"), UserValue).TextValue)
        ' The restored instance, not the original, is written to XML. This shows binary restore
        ' leaves the XML path working, with the key written as a Key element.
        Assert.Contains("<Key>CLreached</Key>", ToXml(New AssessedProcessEntry With {.ProcessId = "ENG.1", .ProcessUserValues = back}))
    End Sub

    ''' <summary>
    ''' Each listed type needs a public parameterless constructor for Activator.CreateInstance and
    ''' must cast to Hashtable.
    ''' </summary>
    <Theory>
    <InlineData(GetType(SerializableHashtableDictionary))>
    <InlineData(GetType(AdvancedPractices02.AdvancedPracticesDictionary))>
    <InlineData(GetType(Charting.AssessmentChartsDictionary))>
    <InlineData(GetType(Charting.ChartLegendDictionary))>
    <InlineData(GetType(FixTexts02.FixTextsDictionary))>
    <InlineData(GetType(Languages.LanguageDependentTextsDictionary))>
    <InlineData(GetType(Layout.AreaLayoutDictionary))>
    <InlineData(GetType(LayoutAreaDefinitions.LayoutAreaDictionary))>
    <InlineData(GetType(SpecificTextFieldDefinitions.SpecificTextFieldsDictionary))>
    <InlineData(GetType(StandardTextsCapabilityDimension.ProcessAttribObjectsDictionary))>
    <InlineData(GetType(StandardTextsCapabilityDimension.ProcessAttributesDictionary))>
    <InlineData(GetType(StandardTextsCapabilityDimension.SpecificTextsDictionary))>
    <InlineData(GetType(StandardTextsProcessDimension.DeletedProcessesDictionary))>
    <InlineData(GetType(StandardTextsProcessDimension.GQuestionsDictionary))>
    <InlineData(GetType(StandardTextsProcessDimension.ProcessObjectsDictionary))>
    <InlineData(GetType(StandardTextsProcessDimension.ProcessesDictionary))>
    <InlineData(GetType(UserFieldDefinitions.UserFieldsDictionary))>
    <InlineData(GetType(UserDataProcessesDictionary))>
    Public Sub EveryDictionaryRoundTrips(ByVal dictionaryType As Type)
        Dim dictionary As Hashtable = CType(Activator.CreateInstance(dictionaryType), Hashtable)
        ' A string key and value keep this test independent of any element type.
        dictionary.Add("Key", "Value")

        Dim back As Hashtable = RoundTrip(dictionary)

        ' Assert.IsType requires the exact type. A restore that returns a base Hashtable fails
        ' here even when the entry came back.
        Assert.IsType(dictionaryType, back)
        Assert.Equal("Value", CStr(back("Key")))
    End Sub

#End Region

End Class
