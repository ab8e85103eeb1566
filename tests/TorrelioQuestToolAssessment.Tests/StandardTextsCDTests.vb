Imports Torrelio.QuestTool.Assessment.StandardTextsCapabilityDimension

''' <summary>
''' StandardTextsCD: process attributes, their objects and specific texts in XML.
''' </summary>
Public Class StandardTextsCDTests

#Region "methods"

    <Fact>
    Public Sub ProcessAttributesObjectsAndSpecificTextsWriteSortedAndReadBack()
        Dim standardTexts As New StandardTextsCD With {.StdTextsCDId = "CD", .Checksum = "sum",
            .ProcessAttributes = Fill(New ProcessAttributesDictionary, "PA", Function(k) New ProcessAttrib With {.ProcessAttribId = k, .Belongs2slider = "S1"})}
        ' Only PA2 gets nested dictionaries; the other five attributes leave them unset.
        Dim attribute As ProcessAttrib = CType(standardTexts.ProcessAttributes("PA2"), ProcessAttrib)
        attribute.SpecificTextsAnyCD = Fill(New SpecificTextsDictionary, "ST", Function(k) New SpecificText With {.SpecificTextId = k, .PopUpId = "P1", .SpecificTextValue = Texts("en", k)})
        ' Each process object gets an empty SpecificTexts, so the read-back can check that an
        ' empty nested dictionary stays empty.
        attribute.ProcessAttribObjects = Fill(New ProcessAttribObjectsDictionary, "PO", Function(k) New ProcessAttribObject With {.ProcessAttribObjectId = k, .AreaLayoutId = "L1", .SpecificTexts = New SpecificTextsDictionary})

        Dim xml As String = ToXml(standardTexts)
        ' The ST and PO keys sit inside a dictionary value, so sorting must reach dictionaries
        ' nested in other dictionaries, not only the top-level PA keys.
        AssertSorted(xml, "PA")
        AssertSorted(xml, "ST")
        AssertSorted(xml, "PO")
        Dim back As StandardTextsCD = FromXml(Of StandardTextsCD)(xml)

        Assert.Equal(6, back.ProcessAttributes.Count)
        attribute = CType(back.ProcessAttributes("PA2"), ProcessAttrib)
        Assert.Equal("S1", attribute.Belongs2slider)
        Assert.Equal(6, attribute.SpecificTextsAnyCD.Count)
        Dim text As SpecificText = CType(attribute.SpecificTextsAnyCD("ST6"), SpecificText)
        ' The text equals the id because Fill passes the key to make, which uses it both as the id
        ' and as the English text.
        Assert.Equal({"ST6", "P1", "ST6"}, {text.SpecificTextId, text.PopUpId, TextOf(text.SpecificTextValue, "en")})
        Assert.Equal(6, attribute.ProcessAttribObjects.Count)
        Dim processObject As ProcessAttribObject = CType(attribute.ProcessAttribObjects("PO3"), ProcessAttribObject)
        Assert.Equal("L1", processObject.AreaLayoutId)
        Assert.Empty(processObject.SpecificTexts)
        Assert.Equal("sum", back.Checksum)
    End Sub

#End Region

End Class
