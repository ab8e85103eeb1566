Imports Torrelio.QuestTool.Assessment.Charting

''' <summary>
''' AssessmentCharts: charts and legends in XML, the legend item comparer and the copy of a chart.
''' </summary>
Public Class ChartingTests

#Region "methods"

    ''' <summary>
    ''' Every property gets its own value, so the XML comparison in CopyOfAChartHasTheSameValues
    ''' covers each one. AxisXText is left empty, and PercentColor sets only Blue.
    ''' </summary>
    Private Shared Function NewChart(ByVal id As String) As AssessmentChart
        Return New AssessmentChart With {.ChartId = id, .ChartLegendId = "L1", .ChartName = Texts("en", "Chart " & id), .ChartType = 1,
            .Stacked = True, .DataValueBasis = 2, .AxisXDataBasis = 1, .AxisXText = Texts(), .AxisXVisible = True, .AxisYDataBasis = 2,
            .AxisYText = Texts("en", "Level"), .AxisYVisible = True, .SortOrderUnderParent = "3",
            .ReachedColor = New ChartColor With {.Red = 1, .Green = 2, .Blue = 3, .Alpha = 4}, .PercentColor = New ChartColor With {.Blue = 9}}
    End Function

    ''' <summary>
    ''' Acronym and Explanation get the same texts, so sorting by either property yields the same
    ''' order.
    ''' </summary>
    Private Shared Function NewItem(ByVal id As Integer, ByVal english As String, ByVal german As String) As ChartLegendItem
        Return New ChartLegendItem With {.Id = id, .Acronym = Texts("en", english, "de", german), .Explanation = Texts("en", english, "de", german)}
    End Function

    <Fact>
    Public Sub ChartsAndLegendsWriteSortedAndReadBack()
        ' Each legend holds two items in a List. Their order and per-language texts are checked
        ' after reading back.
        Dim charts As New AssessmentCharts With {.AssessmentChartsId = "AC", .Checksum = "sum",
            .AssessmentChartsList = Fill(New AssessmentChartsDictionary, "C", Function(k) NewChart(k)),
            .LegendDefinitions = Fill(New ChartLegendDictionary, "L", Function(k) New ChartLegend With {.ChartLegendId = k,
                .ChartLegendItems = New List(Of ChartLegendItem) From {NewItem(1, "N", "N"), NewItem(2, "F", "V")}})}

        Dim xml As String = ToXml(charts)
        AssertSorted(xml, "C")
        ' Both dictionaries are checked in the same document, under prefixes C and L.
        AssertSorted(xml, "L")
        Dim back As AssessmentCharts = FromXml(Of AssessmentCharts)(xml)

        ' Six entries are expected in each dictionary.
        Assert.Equal({6, 6}, {back.AssessmentChartsList.Count, back.LegendDefinitions.Count})
        Dim chart As AssessmentChart = CType(back.AssessmentChartsList("C2"), AssessmentChart)
        ' An empty AxisXText must come back as an empty dictionary, not Nothing.
        Assert.Empty(chart.AxisXText)
        Assert.Equal({"C2", "Level", "3"}, {chart.ChartId, TextOf(chart.AxisYText, "en"), chart.SortOrderUnderParent})
        ' All four ReachedColor channels and the one PercentColor channel set must survive, for
        ' example Alpha 4 and Blue 9.
        Assert.Equal({1, 2, 3, 4, 9}, {chart.ReachedColor.Red, chart.ReachedColor.Green, chart.ReachedColor.Blue, chart.ReachedColor.Alpha, chart.PercentColor.Blue})
        Dim items As List(Of ChartLegendItem) = CType(back.LegendDefinitions("L6"), ChartLegend).ChartLegendItems
        ' items(1) must still be the second item added, with id 2 and German acronym "V", so list
        ' order is kept.
        Assert.Equal({"2", "V"}, {items(1).Id.ToString, TextOf(items(1).Acronym, "de")})

        ' Empty dictionaries must come back empty rather than Nothing, and the checksum must be
        ' kept.
        back = FromXml(Of AssessmentCharts)(ToXml(New AssessmentCharts With {.AssessmentChartsList = New AssessmentChartsDictionary, .LegendDefinitions = New ChartLegendDictionary, .Checksum = "sum"}))
        Assert.Empty(back.AssessmentChartsList)
        Assert.Empty(back.LegendDefinitions)
        Assert.Equal("sum", back.Checksum)
    End Sub

    <Fact>
    Public Sub ChartLegendItemComparerSortsByIdAndByTextsOfItsLanguage()
        ' In English low sorts first, in German high does.
        Dim low As ChartLegendItem = NewItem(1, "A", "Z")
        Dim high As ChartLegendItem = NewItem(2, "B", "Y")
        ' Sorting by Id ignores the language, so low (id 1) comes before high (id 2).
        Dim id As ChartLegendItemComparer.PropToSort = ChartLegendItemComparer.PropToSort.Id
        ' The last two arguments are the expected ascending order, since the German calls below
        ' swap them.
        AssertSorts(New ChartLegendItemComparer(id, "en"), New ChartLegendItemComparer(id, ChartLegendItemComparer.SortOrder.Descending, "en"),
                    New ChartLegendItemComparer(id, ChartLegendItemComparer.SortOrder.None, "en"), low, high)
        ' In English "A" sorts before "B", so low comes first. In German "Y" sorts before "Z", so
        ' high comes first.
        For Each prop As ChartLegendItemComparer.PropToSort In {ChartLegendItemComparer.PropToSort.Acronym, ChartLegendItemComparer.PropToSort.Explanation}
            AssertSorts(New ChartLegendItemComparer(prop, "en"), New ChartLegendItemComparer(prop, ChartLegendItemComparer.SortOrder.Descending, "en"),
                        New ChartLegendItemComparer(prop, ChartLegendItemComparer.SortOrder.None, "en"), low, high)
            AssertSorts(New ChartLegendItemComparer(prop, "de"), New ChartLegendItemComparer(prop, ChartLegendItemComparer.SortOrder.Descending, "de"),
                        New ChartLegendItemComparer(prop, ChartLegendItemComparer.SortOrder.None, "de"), high, low)
            ' Neither item has a "fr" text, so Compare returns 0 and the items count as equal.
            Assert.Equal(0, New ChartLegendItemComparer(prop, "fr").Compare(low, high))
        Next
    End Sub

    <Fact>
    Public Sub CopyOfAChartHasTheSameValues()
        Dim original As AssessmentChart = NewChart("C1")

        ' Comparing the serialized XML of original and copy checks every serialized property at
        ' once.
        Dim copy As New AssessmentChart(original)

        Assert.Equal(ToXml(original), ToXml(copy))
    End Sub

#End Region

End Class
