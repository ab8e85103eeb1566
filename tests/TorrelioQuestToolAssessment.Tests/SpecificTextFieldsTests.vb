Imports Torrelio.QuestTool.Assessment.SpecificTextFieldDefinitions

''' <summary>
''' SpecificTextFields: its dictionary in XML.
''' </summary>
Public Class SpecificTextFieldsTests

#Region "methods"

    <Fact>
    Public Sub SpecificTextFieldsWriteSortedAndReadBack()
        ' Fill inserts the six S keys out of order, so the sorted check that follows proves that
        ' the writer orders them.
        Dim fields As New SpecificTextFields With {.SpecificTextFieldsId = "STF", .Checksum = "sum",
            .SpecificTextFieldsList = Fill(New SpecificTextFieldsDictionary, "S", Function(k) New SpecificTextField With {.SpecificTextFieldId = k, .Type = "RTF", .BelongsToArea = "AnyCD.CD"})}

        Dim xml As String = ToXml(fields)
        AssertSorted(xml, "S")
        Dim back As SpecificTextFields = FromXml(Of SpecificTextFields)(xml)

        Assert.Equal(6, back.SpecificTextFieldsList.Count)
        ' S5 was the first key inserted, and all three of its fields must survive the round trip.
        Dim field As SpecificTextField = CType(back.SpecificTextFieldsList("S5"), SpecificTextField)
        Assert.Equal({"S5", "RTF", "AnyCD.CD"}, {field.SpecificTextFieldId, field.Type, field.BelongsToArea})

        ' An empty dictionary must come back empty rather than Nothing, with its checksum kept.
        back = FromXml(Of SpecificTextFields)(ToXml(New SpecificTextFields With {.SpecificTextFieldsList = New SpecificTextFieldsDictionary, .Checksum = "sum"}))
        Assert.Empty(back.SpecificTextFieldsList)
        Assert.Equal("sum", back.Checksum)
    End Sub

#End Region

End Class
