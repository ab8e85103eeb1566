Imports Torrelio.QuestTool.Assessment.DocumentList
Imports Torrelio.QuestTool.Assessment.UserInput
Imports Torrelio.QuestTool.Assessment.UserInput.RegisteredMasters

''' <summary>
''' UserData: assessed processes, GQ user values, registered keys and documents in XML, and the
''' comparers of its lists.
''' </summary>
Public Class UserDataTests

#Region "methods"

    ''' <summary>
    ''' Key and UserFieldId both take the key, so an entry carries the same id in both places.
    ''' </summary>
    Private Shared Function Entry(ByVal key As String, ByVal text As String) As UserValueListEntry
        Return New UserValueListEntry With {.Key = key, .Value = New UserValue With {.UserFieldId = key, .TextValue = text}}
    End Function

    <Fact>
    Public Sub UserDataWritesSortedAndReadsBack()
        ' The second GQuserValues is empty, and D2 and master key B leave most fields unset, so
        ' partly filled items must also survive the XML. DocumentList is named through its
        ' namespace because the type shares the namespace's name.
        Dim data As New UserData With {.UserDataId = "UD", .AssessmentName = "Audit",
            .UserDataListProcesses = Fill(New UserDataProcessesDictionary, "P", Function(k) New AssessedProcessEntry With {.ProcessId = k, .ProcessUserValues = New UserValueDictionary}),
            .UserDataListGQ = New UserDataListGQ With {.GQuserValues = New ArrayList From {
                New GQuserValues With {.UserValueListEntry = New ArrayList From {Entry("G1", "yes"), Entry("G2", "no")}}, New GQuserValues}},
            .DocumentList = New DocumentList.DocumentList With {.DocumentListEntries = New List(Of DocumentListEntry) From {
                New DocumentListEntry With {.Id = 1, .DocId = "D1", .Link = "plan.doc", .IsRelativeLink = True}, New DocumentListEntry With {.Id = 2, .DocId = "D2"}}},
            .RegisteredMasterKeys = New RegisteredMasterKeys With {.MasterKeyList = New List(Of MasterKeyEntry) From {
                New MasterKeyEntry With {.CompanyName = "A", .UserName = "Ann"}, New MasterKeyEntry With {.CompanyName = "B"}}},
            .RegisteredConcatenatorKeys = New RegisteredConcatenatorKeys With {.MasterKeyList = New List(Of MasterKeyEntry) From {
                New MasterKeyEntry With {.UserName = "Cat"}, New MasterKeyEntry With {.UserName = "Dan"}}}}
        ' Only P2 gets user values. The other processes keep the empty UserValueDictionary set
        ' above, which the P1 check below relies on.
        CType(data.UserDataListProcesses("P2"), AssessedProcessEntry).ProcessUserValues =
            Fill(New UserValueDictionary, "V", Function(k) New UserValue With {.UserFieldId = k, .DataObjectId = "O1", .TextValue = k & " text"})

        Dim xml As String = ToXml(data)
        AssertSorted(xml, "P")
        ' The V keys sit inside a dictionary value, so the writer must sort nested dictionaries
        ' too.
        AssertSorted(xml, "V")
        Dim back As UserData = FromXml(Of UserData)(xml)

        Assert.Equal(6, back.UserDataListProcesses.Count)
        ' P1's empty dictionary must come back empty rather than Nothing.
        Assert.Empty(CType(back.UserDataListProcesses("P1"), AssessedProcessEntry).ProcessUserValues)
        Dim values As UserValueDictionary = CType(back.UserDataListProcesses("P2"), AssessedProcessEntry).ProcessUserValues
        Assert.Equal(6, values.Count)
        Dim value As UserValue = CType(values("V4"), UserValue)
        Assert.Equal({"V4", "O1", "V4 text"}, {value.UserFieldId, value.DataObjectId, value.TextValue})
        Dim gqValues As ArrayList = CType(back.UserDataListGQ.GQuserValues(0), GQuserValues).UserValueListEntry
        Assert.Equal({"G2", "no"}, {CType(gqValues(1), UserValueListEntry).Key, CType(gqValues(1), UserValueListEntry).Value.TextValue})
        ' A count of 2 shows that the empty GQuserValues is kept.
        Assert.Equal(2, back.UserDataListGQ.GQuserValues.Count)
        Dim document As DocumentListEntry = back.DocumentList.DocumentListEntries(0)
        ' Id and IsRelativeLink go through ToString so that all four values fit one String array.
        Assert.Equal({"1", "D1", "plan.doc", "True"}, {document.Id.ToString, document.DocId, document.Link, document.IsRelativeLink.ToString})
        Assert.Equal("D2", back.DocumentList.DocumentListEntries(1).DocId)
        ' Ann is read from the first master key and B from the second, which also checks the list
        ' order.
        Assert.Equal({"Ann", "B"}, {back.RegisteredMasterKeys.MasterKeyList(0).UserName, back.RegisteredMasterKeys.MasterKeyList(1).CompanyName})
        ' Concatenator keys use the same MasterKeyEntry type, and Dan must come back second.
        Assert.Equal("Dan", back.RegisteredConcatenatorKeys.MasterKeyList(1).UserName)
        Assert.Equal("Audit", back.AssessmentName)
    End Sub

    <Fact>
    Public Sub DocumentListEntryComparerSortsByEachProperty()
        Dim props As DocumentListEntryComparer.PropToSort() = {DocumentListEntryComparer.PropToSort.Id, DocumentListEntryComparer.PropToSort.DocId, DocumentListEntryComparer.PropToSort.Link}
        ' Each pair is ordered by one property and the other way round by the others.
        Dim pairs As DocumentListEntry(,) = {
            {New DocumentListEntry With {.Id = 1, .DocId = "D2", .Link = "b"}, New DocumentListEntry With {.Id = 2, .DocId = "D1", .Link = "a"}},
            {New DocumentListEntry With {.Id = 2, .DocId = "D1", .Link = "b"}, New DocumentListEntry With {.Id = 1, .DocId = "D2", .Link = "a"}},
            {New DocumentListEntry With {.Id = 2, .DocId = "D2", .Link = "a"}, New DocumentListEntry With {.Id = 1, .DocId = "D1", .Link = "b"}}}
        ' Pair i is ascending by props(i) and descending by the other two; pair 2, for example,
        ' has links a and b but ids 2 and 1. A comparer that reads the wrong property fails the -1
        ' that AssertSorts expects.
        For i As Integer = 0 To props.Length - 1
            AssertSorts(New DocumentListEntryComparer(props(i)), New DocumentListEntryComparer(props(i), DocumentListEntryComparer.SortOrder.Descending),
                        New DocumentListEntryComparer(props(i), DocumentListEntryComparer.SortOrder.None), pairs(i, 0), pairs(i, 1))
        Next
    End Sub

    <Fact>
    Public Sub GQUserValuesComparerSortsByKey()
        Dim key As GQUserValuesComparer.PropToSort = GQUserValuesComparer.PropToSort.Key
        ' The texts run the other way from the keys ("z" against "a"), so only a comparer that
        ' reads Key orders G1 before G2.
        AssertSorts(New GQUserValuesComparer(key), New GQUserValuesComparer(key, GQUserValuesComparer.SortOrder.Descending),
                    New GQUserValuesComparer(key, GQUserValuesComparer.SortOrder.None), Entry("G1", "z"), Entry("G2", "a"))
    End Sub

#End Region

End Class
