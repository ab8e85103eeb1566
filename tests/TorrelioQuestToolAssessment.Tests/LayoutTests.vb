Imports Torrelio.QuestTool.Assessment.Layout
Imports Torrelio.QuestTool.Assessment.LayoutAreaDefinitions

''' <summary>
''' LayoutAreas and LayoutDefinition: their dictionaries in XML.
''' </summary>
Public Class LayoutTests

#Region "methods"

    <Fact>
    Public Sub LayoutAreasWriteSortedAndReadBack()
        ' Fill inserts A5, A2, A6, A1, A4, A3, so keys that stand sorted in the XML can only have
        ' been ordered by the writer.
        Dim areas As New LayoutAreas With {.LayoutAreasId = "LA", .Checksum = "sum",
            .LayoutAreaDictionary = Fill(New LayoutAreaDictionary, "A", Function(k) New LayoutArea With {.Name = k, .ParentName = "P" & k, .MaxChilds = 3, .CustomPACounter = True})}

        Dim xml As String = ToXml(areas)
        ' AssertSorted finds "<Key>A1</Key>" through "<Key>A6</Key>" and needs each one further
        ' along than the one before. A missing key has position -1 and fails.
        AssertSorted(xml, "A")
        Dim back As LayoutAreas = FromXml(Of LayoutAreas)(xml)

        Assert.Equal(6, back.LayoutAreaDictionary.Count)
        Dim area As LayoutArea = CType(back.LayoutAreaDictionary("A4"), LayoutArea)
        Assert.Equal({"A4", "PA4", "3", "True"}, {area.Name, area.ParentName, area.MaxChilds.ToString, area.CustomPACounter.ToString})

        ' A dictionary with no entries must read back as empty rather than Nothing, and its
        ' checksum must be kept.
        back = FromXml(Of LayoutAreas)(ToXml(New LayoutAreas With {.LayoutAreaDictionary = New LayoutAreaDictionary, .Checksum = "sum"}))
        Assert.Empty(back.LayoutAreaDictionary)
        Assert.Equal("sum", back.Checksum)
    End Sub

    <Fact>
    Public Sub LayoutDefinitionWritesSortedAndReadsBack()
        ' The header holds markup, which the XML must escape on writing and give back unchanged,
        ' as the check on L2 shows.
        Dim definition As New LayoutDefinition With {.LayoutDefinitionId = "LD", .Checksum = "sum",
            .AreaLayoutList = Fill(New AreaLayoutDictionary, "L", Function(k) New AreaLayout With {.AreaLayoutId = k, .Belongs2LayoutArea = "AnyPD.PD", .Header = "<b>" & k & "</b>"})}

        Dim xml As String = ToXml(definition)
        AssertSorted(xml, "L")
        Dim back As LayoutDefinition = FromXml(Of LayoutDefinition)(xml)

        Assert.Equal(6, back.AreaLayoutList.Count)
        Dim layout As AreaLayout = CType(back.AreaLayoutList("L2"), AreaLayout)
        Assert.Equal({"L2", "AnyPD.PD", "<b>L2</b>"}, {layout.AreaLayoutId, layout.Belongs2LayoutArea, layout.Header})

        back = FromXml(Of LayoutDefinition)(ToXml(New LayoutDefinition With {.AreaLayoutList = New AreaLayoutDictionary, .Checksum = "sum"}))
        Assert.Empty(back.AreaLayoutList)
        Assert.Equal("sum", back.Checksum)
    End Sub

#End Region

End Class
