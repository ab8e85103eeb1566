Imports Torrelio.QuestTool.Assessment.Languages
Imports Torrelio.QuestTool.Assessment.StandardTextsCapabilityDimension
Imports Torrelio.QuestTool.Assessment.StandardTextsProcessDimension

''' <summary>
''' StandardTextsPD: processes, process objects, generic questions, deleted processes,
''' hierarchies and equivalent stagings in XML, and the comparers of its lists.
''' </summary>
Public Class StandardTextsPDTests

#Region "methods"

    <Fact>
    Public Sub ProcessDimensionWritesSortedAndReadsBack()
        ' StandardName is an empty dictionary, which is checked to come back empty.
        ' StandardDescription holds one English text.
        Dim standardTexts As New StandardTextsPD With {.StdTextsPDId = "PD", .StandardName = New LanguageDependentTextsDictionary, .StandardDescription = Texts("en", "Model"),
            .Processes = Fill(New ProcessesDictionary, "P", Function(k) New Process With {.ProcessId = k, .ProcessType = "T1", .SpecificTextsAnyPD = Texts2(k)}),
            .GQuestions = Fill(New GQuestionsDictionary, "G", Function(k) New GQuestion With {.GQuestionId = k, .RevNumber = 2}),
            .DeletedProcesses = Fill(New DeletedProcessesDictionary, "D", Function(k) New DeletedProcess With {.ProcessId = k})}
        ' Only P4 gets process objects, and their O keys are inserted out of order like the
        ' others.
        CType(standardTexts.Processes("P4"), Process).ProcessObjects = Fill(New ProcessObjectsDictionary, "O", Function(k) New ProcessObject With {.ProcessObjectId = k, .ProcessAttribId = "PA1"})
        ' H2 has no name, so a level with only an id must also survive.
        standardTexts.HierarchyLevelList = New HierarchyLevelList With {.HierarchyLevel = New ArrayList From {
            New HierarchyLevel With {.HierarchyLevelId = "H1", .Name = Texts("en", "Group")}, New HierarchyLevel With {.HierarchyLevelId = "H2"}}}
        ' ENG holds a level and two elements but no staging. MAN holds only a staging, which names
        ' ES1 as defined below.
        standardTexts.HierarchiesList = New HierarchiesList With {.TranslatedString = Texts("de", "Gruppen"), .Hierarchy = New ArrayList From {
            New Hierarchy With {.HierarchieId = "ENG", .HierarchyLevel = "H1", .ContainedElements = New ContainedElements With {.HierarchyElements = New ArrayList From {
                New HierarchyElement With {.ElementId = "P1"}, New HierarchyElement With {.ElementId = "P2"}}}},
            New Hierarchy With {.HierarchieId = "MAN", .EquivalentStaging = "ES1"}}}
        ' ES1 has a background colour (alpha 255, red 10) and two staging elements; ES2 has only
        ' its id.
        standardTexts.EquivalentStagingList = New EquivalentStagingList With {.EquivalentStagingDefinitions = New List(Of EquivalentStagingDefinition) From {
            New EquivalentStagingDefinition With {.EquivalentStagingId = "ES1", .ESBackgroundColor = New ESColor With {.Alpha = 255, .Red = 10},
                .Stagings = New Stagings With {.StagingElements = New List(Of StagingElement) From {
                    New StagingElement With {.ProcessId = "P1", .CapabilityLevel = "2"}, New StagingElement With {.ProcessId = "P2", .CapabilityLevel = "3"}}}},
            New EquivalentStagingDefinition With {.EquivalentStagingId = "ES2"}}}

        Dim xml As String = ToXml(standardTexts)
        ' The loop covers the process, process object and deleted process keys. The G keys are
        ' checked below only through their count and G5.
        For Each prefix As String In {"P", "O", "D"}
            AssertSorted(xml, prefix)
        Next
        Dim back As StandardTextsPD = FromXml(Of StandardTextsPD)(xml)

        Assert.Empty(back.StandardName)
        Assert.Equal("Model", TextOf(back.StandardDescription, "en"))
        ' All three top-level dictionaries must come back with their six entries.
        Assert.Equal({6, 6, 6}, {back.Processes.Count, back.GQuestions.Count, back.DeletedProcesses.Count})
        Dim process As Process = CType(back.Processes("P4"), Process)
        Assert.Equal("T1", process.ProcessType)
        ' Texts2 stored "P4 name" under the key ProcessName, in English.
        Assert.Equal("P4 name", TextOf(CType(process.SpecificTextsAnyPD("ProcessName"), SpecificText).SpecificTextValue, "en"))
        Assert.Equal(6, process.ProcessObjects.Count)
        Assert.Equal("PA1", CType(process.ProcessObjects("O1"), ProcessObject).ProcessAttribId)
        Assert.Equal(2, CType(back.GQuestions("G5"), GQuestion).RevNumber)
        ' The deleted process's id is its key, because Fill passes the key to make.
        Assert.Equal("D3", CType(back.DeletedProcesses("D3"), DeletedProcess).ProcessId)
        Assert.Equal("Group", TextOf(CType(back.HierarchyLevelList.HierarchyLevel(0), HierarchyLevel).Name, "en"))
        Assert.Equal("Gruppen", TextOf(back.HierarchiesList.TranslatedString, "de"))
        Dim hierarchy As Hierarchy = CType(back.HierarchiesList.Hierarchy(0), Hierarchy)
        ' Index 1 of ENG's elements is P2, so the element order is kept.
        Assert.Equal("P2", CType(hierarchy.ContainedElements.HierarchyElements(1), HierarchyElement).ElementId)
        Assert.Equal("ES1", CType(back.HierarchiesList.Hierarchy(1), Hierarchy).EquivalentStaging)
        Dim staging As EquivalentStagingDefinition = back.EquivalentStagingList.EquivalentStagingDefinitions(0)
        ' The S suffix types the expected values as Short.
        Assert.Equal({255S, 10S}, {staging.ESBackgroundColor.Alpha, staging.ESBackgroundColor.Red})
        ' Element 1 of ES1 is P2 with the level "3", which is held as a string.
        Assert.Equal("3", staging.Stagings.StagingElements(1).CapabilityLevel)
        ' ES2 still comes second, so the list order is kept even for a definition that has only
        ' its id.
        Assert.Equal("ES2", back.EquivalentStagingList.EquivalentStagingDefinitions(1).EquivalentStagingId)
    End Sub

    ''' <summary>
    ''' Two specific texts of a process.
    ''' </summary>
    Private Shared Function Texts2(ByVal processId As String) As SpecificTextsDictionary
        ' The name is "<id> name" under ProcessName and the acronym is the bare id under
        ' ProcessAcr, both in English only; P4 thus gets "P4 name".
        Dim result As New SpecificTextsDictionary
        result.Add("ProcessName", New SpecificText With {.SpecificTextId = "ProcessName", .SpecificTextValue = Texts("en", processId & " name")})
        result.Add("ProcessAcr", New SpecificText With {.SpecificTextId = "ProcessAcr", .SpecificTextValue = Texts("en", processId)})
        Return result
    End Function

    <Fact>
    Public Sub HierarchyComparersSortByEachProperty()
        Dim props As HierarchyComparer.PropToSort() = {HierarchyComparer.PropToSort.HierarchieId, HierarchyComparer.PropToSort.EquivalentStaging, HierarchyComparer.PropToSort.HierarchyLevel}
        ' Each pair is ordered by one property and the other way round by the others.
        Dim pairs As Hierarchy(,) = {
            {New Hierarchy With {.HierarchieId = "A", .EquivalentStaging = "2", .HierarchyLevel = "2"}, New Hierarchy With {.HierarchieId = "B", .EquivalentStaging = "1", .HierarchyLevel = "1"}},
            {New Hierarchy With {.HierarchieId = "B", .EquivalentStaging = "1", .HierarchyLevel = "2"}, New Hierarchy With {.HierarchieId = "A", .EquivalentStaging = "2", .HierarchyLevel = "1"}},
            {New Hierarchy With {.HierarchieId = "B", .EquivalentStaging = "2", .HierarchyLevel = "1"}, New Hierarchy With {.HierarchieId = "A", .EquivalentStaging = "1", .HierarchyLevel = "2"}}}
        ' Pair i is ascending by props(i) and descending by the other two properties. A comparer
        ' that reads the wrong property therefore returns 1 where AssertSorts expects -1.
        For i As Integer = 0 To props.Length - 1
            AssertSorts(New HierarchyComparer(props(i)), New HierarchyComparer(props(i), HierarchyComparer.SortOrder.Descending),
                        New HierarchyComparer(props(i), HierarchyComparer.SortOrder.None), pairs(i, 0), pairs(i, 1))
        Next

        ' The element and level comparers each sort by a single property, so one pair each (P1
        ' before P2, H1 before H2) covers them.
        Dim elementId As HierarchyElementComparer.PropToSort = HierarchyElementComparer.PropToSort.ElementId
        AssertSorts(New HierarchyElementComparer(elementId), New HierarchyElementComparer(elementId, HierarchyElementComparer.SortOrder.Descending),
                    New HierarchyElementComparer(elementId, HierarchyElementComparer.SortOrder.None), New HierarchyElement With {.ElementId = "P1"}, New HierarchyElement With {.ElementId = "P2"})

        Dim levelId As HierarchyLevelComparer.PropToSort = HierarchyLevelComparer.PropToSort.HierarchyLevelId
        AssertSorts(New HierarchyLevelComparer(levelId), New HierarchyLevelComparer(levelId, HierarchyLevelComparer.SortOrder.Descending),
                    New HierarchyLevelComparer(levelId, HierarchyLevelComparer.SortOrder.None), New HierarchyLevel With {.HierarchyLevelId = "H1"}, New HierarchyLevel With {.HierarchyLevelId = "H2"})
    End Sub

    <Fact>
    Public Sub StagingComparersSortByEachProperty()
        Dim processId As StagingElementComparer.PropToSort = StagingElementComparer.PropToSort.ProcessId
        Dim level As StagingElementComparer.PropToSort = StagingElementComparer.PropToSort.CapabilityLevel
        ' By process id P1 comes before P2, but by level "3" comes after "1", so the two swap
        ' roles for the level comparer.
        Dim low As New StagingElement With {.ProcessId = "P1", .CapabilityLevel = "3"}
        Dim high As New StagingElement With {.ProcessId = "P2", .CapabilityLevel = "1"}
        AssertSorts(New StagingElementComparer(processId), New StagingElementComparer(processId, StagingElementComparer.SortOrder.Descending),
                    New StagingElementComparer(processId, StagingElementComparer.SortOrder.None), low, high)
        ' high goes first here because its level "1" sorts before low's "3".
        AssertSorts(New StagingElementComparer(level), New StagingElementComparer(level, StagingElementComparer.SortOrder.Descending),
                    New StagingElementComparer(level, StagingElementComparer.SortOrder.None), high, low)

        Dim id As EquivalentStagingDefinitionComparer.PropToSort = EquivalentStagingDefinitionComparer.PropToSort.EquivalentStagingId
        ' ES1 sorts before ES2 by id.
        AssertSorts(New EquivalentStagingDefinitionComparer(id), New EquivalentStagingDefinitionComparer(id, EquivalentStagingDefinitionComparer.SortOrder.Descending),
                    New EquivalentStagingDefinitionComparer(id, EquivalentStagingDefinitionComparer.SortOrder.None),
                    New EquivalentStagingDefinition With {.EquivalentStagingId = "ES1"}, New EquivalentStagingDefinition With {.EquivalentStagingId = "ES2"})
    End Sub

#End Region

End Class
