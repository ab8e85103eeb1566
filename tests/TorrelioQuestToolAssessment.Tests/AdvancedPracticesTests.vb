Imports Torrelio.QuestTool.Assessment.AdvancedPractices02

''' <summary>
''' AdvancedPractices: its dictionary in XML.
''' </summary>
Public Class AdvancedPracticesTests

#Region "methods"

    <Fact>
    Public Sub AdvancedPracticesWriteSortedAndReadBack()
        Dim practices As New AdvancedPractices With {.AdvancedPracticesId = "AP", .Checksum = "sum",
            .AdvancedPracticesList = Fill(New AdvancedPracticesDictionary, "A", Function(k) New AdvancedPractice With {.AdvancedPracticeGpId = k,
                .AdvancedPracticeProcessId = "ENG.1", .AdvancedPracticePopUpIdName = "P1", .Name = Texts("en", k & " name"), .Description = Texts()})}

        Dim xml As String = ToXml(practices)
        ' Order is checked on the written XML, before it is parsed back.
        AssertSorted(xml, "A")
        Dim back As AdvancedPractices = FromXml(Of AdvancedPractices)(xml)

        Assert.Equal(6, back.AdvancedPracticesList.Count)
        ' The lookup by "A5" shows that keys survive the round trip as well as the values.
        Dim practice As AdvancedPractice = CType(back.AdvancedPracticesList("A5"), AdvancedPractice)
        Assert.Equal({"A5", "ENG.1", "P1", "A5 name"}, {practice.AdvancedPracticeGpId, practice.AdvancedPracticeProcessId, practice.AdvancedPracticePopUpIdName, TextOf(practice.Name, "en")})
        Assert.Empty(practice.Description)

        ' The second round trip starts from an empty list and no id. The list must come back empty
        ' rather than Nothing, and Checksum must still be read.
        back = FromXml(Of AdvancedPractices)(ToXml(New AdvancedPractices With {.AdvancedPracticesList = New AdvancedPracticesDictionary, .Checksum = "sum"}))
        Assert.Empty(back.AdvancedPracticesList)
        Assert.Equal("sum", back.Checksum)
    End Sub

#End Region

End Class
