Imports Torrelio.QuestTool.Assessment.UserFieldDefinitions

''' <summary>
''' UserFields: its dictionary in XML, with predefined values and tooltips.
''' </summary>
Public Class UserFieldsTests

#Region "methods"

    <Fact>
    Public Sub UserFieldsWriteSortedAndReadBack()
        ' Each entry is built from its own key, so name and key always match. The tooltip starts
        ' as an empty text set and must come back empty rather than null, because xUnit's
        ' Assert.Empty fails on Nothing.
        Dim fields As New UserFields With {.UserFieldsId = "UF", .Checksum = "sum",
            .UserFieldsList = Fill(New UserFieldsDictionary, "U", Function(k) New UserField With {.Name = k, .Type = "Combobox", .MoreLines = True, .Tooltip = Texts()})}
        ' Only U1 gets predefined values. The first value carries an English and a German text, so
        ' the test can read the German one back by its language after the round trip.
        CType(fields.UserFieldsList("U1"), UserField).PredefinedValuesList = New PredefinedValuesList With {.PredefinedValue = New ArrayList From {
            New PredefinedValue With {.PredefinedText = Texts("en", "yes", "de", "ja")}, New PredefinedValue With {.PredefinedText = Texts("en", "no")}}}

        Dim xml As String = ToXml(fields)
        ' The written XML must list the U-prefixed dictionary keys in sorted order. The read-back
        ' checks below then confirm that this ordering loses no entries.
        AssertSorted(xml, "U")
        Dim back As UserFields = FromXml(Of UserFields)(xml)

        Assert.Equal(6, back.UserFieldsList.Count)
        Dim field As UserField = CType(back.UserFieldsList("U1"), UserField)
        Assert.Equal({"U1", "Combobox", "True"}, {field.Name, field.Type, field.MoreLines.ToString})
        Assert.Empty(field.Tooltip)
        Assert.Equal({"ja", "no"}, {TextOf(CType(field.PredefinedValuesList.PredefinedValue(0), PredefinedValue).PredefinedText, "de"),
                                    TextOf(CType(field.PredefinedValuesList.PredefinedValue(1), PredefinedValue).PredefinedText, "en")})

        ' An empty dictionary with no id set must still round-trip to an empty, non-null list. The
        ' checksum must survive on its own as well.
        back = FromXml(Of UserFields)(ToXml(New UserFields With {.UserFieldsList = New UserFieldsDictionary, .Checksum = "sum"}))
        Assert.Empty(back.UserFieldsList)
        Assert.Equal("sum", back.Checksum)
    End Sub

#End Region

End Class
