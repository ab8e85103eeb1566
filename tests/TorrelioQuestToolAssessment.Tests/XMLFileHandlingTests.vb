Imports System.IO
Imports System.Text
Imports Torrelio.QuestTool.Assessment.UserInput

''' <summary>
''' Saving and loading whole assessments and their headers through XMLFileHandling.
''' </summary>
Public Class XMLFileHandlingTests
    Implements IDisposable

#Region "properties"

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own fresh temporary folder
    ''' and no files carry over between tests.
    ''' </summary>
    Private ReadOnly Property Folder As String = Directory.CreateTempSubdirectory().FullName

    Private ReadOnly Property SavedFile As String
        Get
            ' The name is fixed, so a test that saves twice overwrites the same file, and loading
            ' always reads the latest save.
            Return Path.Combine(Folder, "assessment.qa")
        End Get
    End Property

#End Region

#Region "methods"

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The delete is recursive because tests leave saved files behind, and one test also points
        ' into a subfolder path.
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' An assessment with every part and its id; fixed texts, layout areas, processes and
    ''' practices hold two entries each.
    ''' </summary>
    Private Shared Function NewAssessment() As QuestAssessment
        ' Every part gets a distinct id so that HeaderOfASavedFileGivesEveryPartsId can match each
        ' id by position. The dictionaries get two entries so that counts can catch lost or merged
        ' entries.
        Dim fixTexts As New FixTexts02.FixTextsDictionary
        fixTexts.Add("Caption", New FixTexts02.FixText With {.Name = "Caption", .FixTextValue = Texts("en", "Process", "de", "Prozess")})
        fixTexts.Add("Header", New FixTexts02.FixText With {.Name = "Header", .ShownInPrepare = "true"})
        Dim areas As New LayoutAreaDefinitions.LayoutAreaDictionary
        areas.Add("AnyPD.PD", New LayoutAreaDefinitions.LayoutArea With {.Name = "AnyPD.PD", .MaxChilds = 4})
        areas.Add("ProcessName.PD", New LayoutAreaDefinitions.LayoutArea With {.Name = "ProcessName.PD", .CanContainLayoutAreas = True})
        Dim processes As New UserDataProcessesDictionary
        ' Each process gets two user values whose text embeds the process id. A value attached to
        ' the wrong process therefore shows up as a wrong text in AssertLoaded.
        For Each processId As String In {"ENG.1", "MAN.3"}
            Dim values As New UserValueDictionary
            values.Add("CLreached", New UserValue With {.UserFieldId = "CLreached", .TextValue = processId & " level"})
            values.Add("Annotation", New UserValue With {.UserFieldId = "Annotation", .TextValue = processId & " note"})
            processes.Add(processId, New AssessedProcessEntry With {.ProcessId = processId, .ProcessUserValues = values})
        Next
        Dim practices As New AdvancedPractices02.AdvancedPracticesDictionary
        practices.Add("AP1", New AdvancedPractices02.AdvancedPractice With {.AdvancedPracticeGpId = "GP1", .Name = Texts("en", "Review")})
        ' AP2 has no Name set, so the round trip must also cope with a practice whose text is left
        ' unset.
        practices.Add("AP2", New AdvancedPractices02.AdvancedPractice With {.AdvancedPracticeGpId = "GP2"})

        Return New QuestAssessment With {
            .GlobalAssessmentSettings = New GlobalSettings.GlobalAssessmentSettings With {.GlobalSettingsId = "GS", .RevNumber = 3},
            .LayoutAreasCD = New LayoutAreaDefinitions.LayoutAreas With {.LayoutAreasId = "LACD"},
            .LayoutAreasPD = New LayoutAreaDefinitions.LayoutAreas With {.LayoutAreasId = "LAPD", .LayoutAreaDictionary = areas},
            .LayoutAreasGQ = New LayoutAreaDefinitions.LayoutAreas With {.LayoutAreasId = "LAGQ"},
            .FixTexts = New FixTexts02.FixTexts With {.FixTextsId = "FT", .FixTextsList = fixTexts},
            .SpecificTextFieldsCD = New SpecificTextFieldDefinitions.SpecificTextFields With {.SpecificTextFieldsId = "STFCD"},
            .SpecificTextFieldsPD = New SpecificTextFieldDefinitions.SpecificTextFields With {.SpecificTextFieldsId = "STFPD"},
            .UserFields = New UserFieldDefinitions.UserFields With {.UserFieldsId = "UF"},
            .LayoutDefinitionCD = New Layout.LayoutDefinition With {.LayoutDefinitionId = "LDCD"},
            .LayoutDefinitionPD = New Layout.LayoutDefinition With {.LayoutDefinitionId = "LDPD"},
            .LayoutDefinitionGQ = New Layout.LayoutDefinition With {.LayoutDefinitionId = "LDGQ"},
            .StandardTextsCD = New StandardTextsCapabilityDimension.StandardTextsCD With {.StdTextsCDId = "STCD"},
            .StandardTextsPD = New StandardTextsProcessDimension.StandardTextsPD With {.StdTextsPDId = "STPD"},
            .UserData = New UserData With {.UserDataId = "UD", .PassPhrase = "phrase", .UserDataListProcesses = processes},
            .AssessmentCharts = New Charting.AssessmentCharts With {.AssessmentChartsId = "AC"},
            .AdvancedPractices = New AdvancedPractices02.AdvancedPractices With {.AdvancedPracticesId = "AP", .AdvancedPracticesList = practices}}
    End Function

    ''' <summary>
    ''' The values of NewAssessment came back.
    ''' </summary>
    Private Shared Sub AssertLoaded(ByVal loaded As QuestAssessment)
        ' One value is checked at each nested dictionary level, together with the counts. A
        ' dropped entry, a duplicated entry or a wrong value all make this fail.
        Assert.NotNull(loaded)
        Assert.Equal(3, loaded.GlobalAssessmentSettings.RevNumber)
        Assert.Equal(2, loaded.FixTexts.FixTextsList.Count)
        Assert.Equal("Prozess", TextOf(CType(loaded.FixTexts.FixTextsList("Caption"), FixTexts02.FixText).FixTextValue, "de"))
        Assert.Equal("true", CType(loaded.FixTexts.FixTextsList("Header"), FixTexts02.FixText).ShownInPrepare)
        Assert.Equal(4, CType(loaded.LayoutAreasPD.LayoutAreaDictionary("AnyPD.PD"), LayoutAreaDefinitions.LayoutArea).MaxChilds)
        Assert.Equal(2, loaded.UserData.UserDataListProcesses.Count)
        Dim process As AssessedProcessEntry = CType(loaded.UserData.UserDataListProcesses("MAN.3"), AssessedProcessEntry)
        Assert.Equal("MAN.3 note", CType(process.ProcessUserValues("Annotation"), UserValue).TextValue)
        Assert.Equal(2, process.ProcessUserValues.Count)
        Assert.Equal("GP2", CType(loaded.AdvancedPractices.AdvancedPracticesList("AP2"), AdvancedPractices02.AdvancedPractice).AdvancedPracticeGpId)
        Assert.Equal("AP", loaded.AdvancedPractices.AdvancedPracticesId)
    End Sub

    <Fact>
    Public Sub SavesAndLoadsAnAssessment()
        ' Passing True selects the zipped and encrypted form.
        ' TheFlagChoosesPlainXmlOrZippedAndEncrypted shows that this form contains no readable XML
        ' declaration.
        XMLFileHandling.serializeObject(NewAssessment(), SavedFile, True)

        ' deserializeObject returns Object, so the result is cast back to QuestAssessment before
        ' it is checked.
        AssertLoaded(CType(XMLFileHandling.deserializeObject(New QuestAssessment, SavedFile, True), QuestAssessment))
    End Sub

    <Fact>
    Public Sub SerializesToTheSavedFormInMemory()
        ' The overload without a path returns a stream. Its bytes, written to disk unchanged, must
        ' load through the file path with the flag True, so both save routes produce the same
        ' encoded form.
        File.WriteAllBytes(SavedFile, XMLFileHandling.serializeObject(NewAssessment()).ToArray)

        AssertLoaded(CType(XMLFileHandling.deserializeObject(New QuestAssessment, SavedFile, True), QuestAssessment))
    End Sub

    <Fact>
    Public Sub ReadsPlainXmlFromAStringReader()
        ' The keys come in B, A order, so the reader must not rely on sorted input. RevNumber
        ' follows the list inside FixTexts and must still be read.
        Dim xml As String = "<QuestAssessment><FixTexts><FixTextsId>FT</FixTextsId><FixTextsList>" &
            "<FixTextListEntry><Key>B</Key><Value><Name>Bee</Name></Value></FixTextListEntry>" &
            "<FixTextListEntry><Key>A</Key><Value><Name>Ay</Name></Value></FixTextListEntry>" &
            "</FixTextsList><RevNumber>7</RevNumber></FixTexts></QuestAssessment>"

        Dim loaded As QuestAssessment = CType(XMLFileHandling.deserializeObject(New QuestAssessment, New StringReader(xml)), QuestAssessment)

        Assert.Equal("Bee", CType(loaded.FixTexts.FixTextsList("B"), FixTexts02.FixText).Name)
        Assert.Equal("Ay", CType(loaded.FixTexts.FixTextsList("A"), FixTexts02.FixText).Name)
        Assert.Equal(7, loaded.FixTexts.RevNumber)
        ' A root element other than QuestAssessment gives Nothing instead of throwing.
        Assert.Null(XMLFileHandling.deserializeObject(New QuestAssessment, New StringReader("<Other/>")))
    End Sub

    <Fact>
    Public Sub SavingIntoAMissingFolderThrows()
        ' The subfolder "missing" is never created, so writing into it cannot succeed.
        Dim missing As String = Path.Combine(Folder, "missing", "assessment.qa")

        ' Assert.Throws requires this exact type, so the write failure must reach the caller as
        ' AssessmentSerializationException and not as the underlying IO exception.
        Assert.Throws(Of AssessmentSerializationException)(Sub() XMLFileHandling.serializeObject(NewAssessment(), missing, True))
    End Sub

    <Fact>
    Public Sub LoadingWhatIsNoSavedAssessmentGivesNothing()
        ' Neither a nonexistent file nor a file of plain text raises an error; both load as
        ' Nothing.
        Assert.Null(XMLFileHandling.deserializeObject(New QuestAssessment, Path.Combine(Folder, "missing.qa"), True))

        File.WriteAllText(SavedFile, "this is not a saved assessment")
        Assert.Null(XMLFileHandling.deserializeObject(New QuestAssessment, SavedFile, True))
    End Sub

    <Fact>
    Public Sub HeaderOfASavedFileGivesEveryPartsId()
        XMLFileHandling.serializeObject(NewAssessment(), SavedFile, True)

        ' A second type, AssessmentFilesInfo.QuestAssessment, reads the same saved file. The
        ' assertions below show that it yields each part's id together with RevNumber and
        ' PassPhrase.
        Dim header As AssessmentFilesInfo.QuestAssessment = CType(XMLFileHandling.deserializeObject(New AssessmentFilesInfo.QuestAssessment, SavedFile, True), AssessmentFilesInfo.QuestAssessment)

        ' The expected ids follow the order in which NewAssessment sets its parts. In this type
        ' the AdvancedPractices id is read through APTextAPId.
        Assert.Equal({"GS", "LACD", "LAPD", "LAGQ", "FT", "STFCD", "STFPD", "UF", "LDCD", "LDPD", "LDGQ", "STCD", "STPD", "UD", "AC", "AP"},
                     {header.GlobalAssessmentSettings.GlobalSettingsId, header.LayoutAreasCD.LayoutAreasId, header.LayoutAreasPD.LayoutAreasId,
                      header.LayoutAreasGQ.LayoutAreasId, header.FixTexts.FixTextsId, header.SpecificTextFieldsCD.SpecificTextFieldsId,
                      header.SpecificTextFieldsPD.SpecificTextFieldsId, header.UserFields.UserFieldsId, header.LayoutDefinitionCD.LayoutDefinitionId,
                      header.LayoutDefinitionPD.LayoutDefinitionId, header.LayoutDefinitionGQ.LayoutDefinitionId, header.StandardTextsCD.StdTextsCDId,
                      header.StandardTextsPD.StdTextsPDId, header.UserData.UserDataId, header.AssessmentCharts.AssessmentChartsId,
                      header.AdvancedPractices.APTextAPId})
        Assert.Equal(3, header.GlobalAssessmentSettings.RevNumber)
        Assert.Equal("phrase", header.UserData.PassPhrase)

        ' The header is saved and then loaded as a full assessment, and the AdvancedPractices id
        ' "AP" comes back. So APTextAPId and AdvancedPracticesId read and write the same stored
        ' value.
        XMLFileHandling.serializeObject(header, SavedFile, True)
        Dim full As QuestAssessment = CType(XMLFileHandling.deserializeObject(New QuestAssessment, SavedFile, True), QuestAssessment)
        Assert.Equal("AP", full.AdvancedPractices.AdvancedPracticesId)
    End Sub

    <Fact>
    Public Sub TheFlagChoosesPlainXmlOrZippedAndEncrypted()
        ' Passing False writes plain XML, so the file text begins with the XML declaration.
        ' Loading it with the same flag must restore every value.
        XMLFileHandling.serializeObject(NewAssessment(), SavedFile, False)

        Assert.StartsWith("<?xml", File.ReadAllText(SavedFile, Encoding.UTF8))
        AssertLoaded(CType(XMLFileHandling.deserializeObject(New QuestAssessment, SavedFile, False), QuestAssessment))

        XMLFileHandling.serializeObject(NewAssessment(), SavedFile, True)
        ' With True, the declaration text appears nowhere in the raw bytes read as UTF-8. This
        ' means the file is not plain XML.
        Assert.DoesNotContain("<?xml", Encoding.UTF8.GetString(File.ReadAllBytes(SavedFile)))
    End Sub

#End Region

End Class
