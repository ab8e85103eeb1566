Imports Torrelio.QuestTool.Assessment.FixTexts02
Imports Torrelio.QuestTool.Assessment.QuestPopups

''' <summary>
''' FixTexts with its popups: the XML and the popup comparer.
''' </summary>
Public Class FixTextsTests

#Region "methods"

    <Fact>
    Public Sub FixTextsAndPopupsWriteSortedAndReadBack()
        Dim part As New FixTexts With {.FixTextsId = "FT", .Checksum = "sum",
            .FixTextsList = Fill(New FixTextsDictionary, "F", Function(k) New FixText With {.Name = k, .Type = "Caption", .FixTextValue = Texts("en", k & " en", "de", k & " de")})}
        ' Popup types and popups are ArrayLists read back by index, so their order is part of what
        ' is checked. The second PopupTyp has no Name, and the second Popup has no ContentLink.
        part.PopupsList = New PopupsList With {
            .PopupTypesList = New PopupTypesList With {.PopupTyp = New ArrayList From {New PopupTyp With {.PopupTypId = "std", .Name = "Standard"}, New PopupTyp With {.PopupTypId = "hyperlinks"}}},
            .Popups = New PopUps With {.Popup = New ArrayList From {
                New Popup With {.PopupId = "P1", .PopupTypId = "std", .Labelling = Texts("en", "Help"), .ContentLink = Texts()},
                New Popup With {.PopupId = "P2", .PopupTypId = "hyperlinks", .Labelling = Texts("en", "Link")}}}}

        Dim xml As String = ToXml(part)
        AssertSorted(xml, "F")
        Dim back As FixTexts = FromXml(Of FixTexts)(xml)

        Assert.Equal(6, back.FixTextsList.Count)
        Dim text As FixText = CType(back.FixTextsList("F3"), FixText)
        Assert.Equal({"F3", "Caption", "F3 de"}, {text.Name, text.Type, TextOf(text.FixTextValue, "de")})
        ' Index 0 must still be the "std" type added first.
        Assert.Equal("Standard", CType(back.PopupsList.PopupTypesList.PopupTyp(0), PopupTyp).Name)
        Dim first As Popup = CType(back.PopupsList.Popups.Popup(0), Popup)
        ' The empty ContentLink set on P1 must come back empty, not Nothing.
        Assert.Empty(first.ContentLink)
        Assert.Equal({"std", "Help"}, {first.PopupTypId, TextOf(first.Labelling, "en")})
        ' P2 must still be second, which shows popup order is kept.
        Assert.Equal("P2", CType(back.PopupsList.Popups.Popup(1), Popup).PopupId)

        ' An empty FixTextsList must read back empty and keep the checksum.
        back = FromXml(Of FixTexts)(ToXml(New FixTexts With {.FixTextsList = New FixTextsDictionary, .Checksum = "sum"}))
        Assert.Empty(back.FixTextsList)
        Assert.Equal("sum", back.Checksum)
    End Sub

    <Fact>
    Public Sub PopupComparerSortsByIdAndType()
        Dim low As New Popup With {.PopupId = "P1", .PopupTypId = "std"}
        Dim high As New Popup With {.PopupId = "P2", .PopupTypId = "hyperlinks"}
        Dim id As PopupComparer.PropToSort = PopupComparer.PropToSort.PopupId
        Dim type As PopupComparer.PropToSort = PopupComparer.PropToSort.PopupTypId

        ' By PopupId, "P1" sorts before "P2", so low comes first.
        AssertSorts(New PopupComparer(id), New PopupComparer(id, PopupComparer.SortOrder.Descending), New PopupComparer(id, PopupComparer.SortOrder.None), low, high)
        ' By PopupTypId, "hyperlinks" sorts before "std", so high comes first here.
        AssertSorts(New PopupComparer(type), New PopupComparer(type, PopupComparer.SortOrder.Descending), New PopupComparer(type, PopupComparer.SortOrder.None), high, low)
    End Sub

#End Region

End Class
