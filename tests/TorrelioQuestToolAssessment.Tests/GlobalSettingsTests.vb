Imports Torrelio.QuestTool.Assessment.GlobalSettings
Imports Torrelio.QuestTool.Assessment.Languages

''' <summary>
''' GlobalAssessmentSettings: its XML, the equality of rating scales and the slider and rating
''' step comparers.
''' </summary>
Public Class GlobalSettingsTests

#Region "methods"

    ''' <summary>
    ''' Builds the two colours of a step: the back colour takes the given red with green 2 and blue
    ''' 3, and the fore colour is fixed at 4, 5, 6. Each call makes new objects, so a test can
    ''' change one step's colour without touching another step.
    ''' </summary>
    Private Shared Function NewColors(ByVal red As Integer) As StepColors
        Return New StepColors With {.StepBackColor = New StepColor With {.Red = red, .Green = 2, .Blue = 3},
                                    .StepForeColor = New StepColor With {.Red = 4, .Green = 5, .Blue = 6}}
    End Function

    ''' <summary>
    ''' Two calls with the same id and value give equal but separate steps: red 200, an acronym
    ''' equal to the id in en and de, and a name and description in en only. The comparisons below
    ''' rest on two such steps matching field by field.
    ''' </summary>
    Private Shared Function NewStep(ByVal id As String, ByVal value As Double) As RatingScaleStep
        Return New RatingScaleStep With {.RatingStepId = id, .Value = value, .StepColors = NewColors(200),
                                         .Acronym = Texts("en", id, "de", id), .Name = Texts("en", "Name " & id),
                                         .Description = Texts("en", "About " & id)}
    End Function

    ''' <summary>
    ''' The steps stand in the order N (0), P (0.5), F (1). The unanswered step U has red 9, and its
    ''' name and description are empty because Texts with no arguments adds nothing.
    ''' </summary>
    Private Shared Function NewSteps() As RatingScaleSteps
        Return New RatingScaleSteps With {.RatingStep = New ArrayList From {NewStep("N", 0), NewStep("P", 0.5), NewStep("F", 1)},
                                          .StepUnanswered = New StepUnanswered With {.RatingStepId = "U", .StepColors = NewColors(9),
                                                                                     .Acronym = Texts("en", "?"), .Name = Texts(), .Description = Texts()}}
    End Function

    <Fact>
    Public Sub XmlKeepsLanguagesRatingScalesSlidersAndProcessTypes()
        Dim settings As New GlobalAssessmentSettings With {.GlobalSettingsId = "GS", .StartingLanguage = "de"}
        ' English gets an empty OptionalNames, so the read-back can show that an empty dictionary
        ' returns empty; Assert.Empty below fails on Nothing.
        settings.ContainedLanguages = New ContainedLanguages With {.Language = New ArrayList From {
            New Language With {.LanguageId = "en", .Name = "English", .OptionalNames = New LanguageDependentTextsDictionary},
            New Language With {.LanguageId = "de", .Name = "Deutsch", .OptionalNames = Texts("en", "German", "de", "Deutsch")}}}
        settings.RatingScales = New RatingScales With {
            .RatingScalePractice = New RatingScalePractice With {.StepAmount = 3, .RatingScaleSteps = NewSteps()},
            .RatingScaleProcessControl = New RatingScaleProcessControl With {.StepAmount = 3, .RatingScaleSteps = NewSteps()},
            .RatingScaleAttribute = New ProcessAttributeRatingScale With {.StepAmount = 1, .RatingScaleSteps = New ProcessAttributeRatingScaleSteps With {
                .RatingStep = New ArrayList From {New RatingScaleStepAtt With {.RatingStepId = "L", .LowerThreshold = "50", .UpperThreshold = "85"}}}}}
        ' S1 sets only an acronym and S2 only a name, so each slider takes a different text field
        ' through the XML.
        settings.Sliders = New Sliders With {.Slider = New ArrayList From {
            New Slider With {.SliderId = "S1", .PositionFromLeft = 10, .CapLevel = 5, .Acronym = Texts("en", "PA 1.1")},
            New Slider With {.SliderId = "S2", .PositionFromLeft = 20, .CapLevel = 3, .Name = Texts("en", "Level 2", "de", "Stufe 2")}}}
        ' T2 has no name, so a process type with only an id must also come back.
        settings.ProcessTypeList = New ProcessTypeList With {.ProcessTypes = New List(Of ProcessType) From {
            New ProcessType With {.ProcessTypeId = "T1", .ProcessTypeName = Texts("en", "Primary")},
            New ProcessType With {.ProcessTypeId = "T2"}}}

        ' Every assertion below is on this copy, which XmlSerializer wrote and read back.
        Dim back As GlobalAssessmentSettings = FromXml(Of GlobalAssessmentSettings)(ToXml(settings))

        Dim languages As ArrayList = back.ContainedLanguages.Language
        Assert.Equal({"en", "de"}, {CType(languages(0), Language).LanguageId, CType(languages(1), Language).LanguageId})
        Assert.Empty(CType(languages(0), Language).OptionalNames)
        Assert.Equal("German", TextOf(CType(languages(1), Language).OptionalNames, "en"))
        ' The scale's own compareTo checks the copy against the original, so any compared field
        ' lost in the XML turns it False.
        Assert.True(settings.RatingScales.RatingScalePractice.compareTo(back.RatingScales.RatingScalePractice))
        Assert.True(settings.RatingScales.RatingScaleProcessControl.compareTo(back.RatingScales.RatingScaleProcessControl))
        Dim secondStep As RatingScaleStep = CType(back.RatingScales.RatingScalePractice.RatingScaleSteps.RatingStep(1), RatingScaleStep)
        ' The 0.5 widens the expected literals to Double, so the colour channels are compared as
        ' 200 and 6 in that type.
        Assert.Equal({0.5, 200, 6}, {secondStep.Value, secondStep.StepColors.StepBackColor.Red, secondStep.StepColors.StepForeColor.Blue})
        Assert.Equal("85", CType(back.RatingScales.RatingScaleAttribute.RatingScaleSteps.RatingStep(0), RatingScaleStepAtt).UpperThreshold)
        Dim secondSlider As Slider = CType(back.Sliders.Slider(1), Slider)
        ' The numbers go through ToString so that all four values fit one String array. S2 is read
        ' at index 1, which also checks that the list order is kept.
        Assert.Equal({"S2", "20", "3", "Stufe 2"}, {secondSlider.SliderId, secondSlider.PositionFromLeft.ToString, secondSlider.CapLevel.ToString, TextOf(secondSlider.Name, "de")})
        Assert.Equal("Primary", TextOf(back.ProcessTypeList.ProcessTypes(0).ProcessTypeName, "en"))
        Assert.Equal("T2", back.ProcessTypeList.ProcessTypes(1).ProcessTypeId)
        Assert.Equal("de", back.StartingLanguage)
    End Sub

    <Fact>
    Public Sub RatingStepsAreEqualOnlyWhenEveryFieldIs()
        ' Each action changes one field. The two acronym changes cover a differing German text and
        ' a missing German entry. Value is not in the list; RatingScaleStep's compareTo is checked
        ' against it in the next test.
        Dim changes As New List(Of Action(Of RatingScaleStep)) From {
            Sub(s) s.RatingStepId = "X",
            Sub(s) s.StepColors.StepBackColor.Red = 201,
            Sub(s) s.StepColors.StepBackColor.Blue = 0,
            Sub(s) s.StepColors.StepForeColor.Green = 0,
            Sub(s) s.Acronym = Texts("en", "P", "de", "X"),
            Sub(s) s.Acronym = Texts("en", "P"),
            Sub(s) s.Name = Texts("en", "Other"),
            Sub(s) s.Description = Texts("en", "Other")}

        ' The cast sends the call to RatingStep's compareTo. Equal steps must give True first, or
        ' the False results below would prove nothing.
        Assert.True(CType(NewStep("P", 0.5), RatingStep).compareTo(NewStep("P", 0.5)))
        For Each change As Action(Of RatingScaleStep) In changes
            ' A new step each round keeps earlier changes from carrying over, so each False comes
            ' from one field alone.
            Dim other As RatingScaleStep = NewStep("P", 0.5)
            change(other)
            Assert.False(CType(NewStep("P", 0.5), RatingStep).compareTo(other))
        Next
    End Sub

    <Fact>
    Public Sub RatingScaleStepsCompareValuesOrderAndUnanswered()
        Assert.True(NewStep("P", 0.5).compareTo(NewStep("P", 0.5)))
        Assert.False(NewStep("P", 0.5).compareTo(NewStep("P", 0.75)))

        Assert.True(NewSteps().compareTo(NewSteps()))
        ' The changes cover a value (F from 1 to 0.9), the order (Reverse gives F, P, N with the
        ' same members), the count (RemoveAt drops F and leaves two) and the id of the unanswered
        ' step.
        Dim changes As New List(Of Action(Of RatingScaleSteps)) From {
            Sub(s) CType(s.RatingStep(2), RatingScaleStep).Value = 0.9,
            Sub(s) s.RatingStep.Reverse(),
            Sub(s) s.RatingStep.RemoveAt(2),
            Sub(s) s.StepUnanswered.RatingStepId = "X"}
        For Each change As Action(Of RatingScaleSteps) In changes
            Dim other As RatingScaleSteps = NewSteps()
            change(other)
            Assert.False(NewSteps().compareTo(other))
        Next
    End Sub

    <Fact>
    Public Sub RatingScalesCompareStepAmountAndSteps()
        Dim practice As New RatingScalePractice With {.StepAmount = 3, .RatingScaleSteps = NewSteps()}
        Assert.True(practice.compareTo(New RatingScalePractice With {.StepAmount = 3, .RatingScaleSteps = NewSteps()}))
        Assert.False(practice.compareTo(New RatingScalePractice With {.StepAmount = 4, .RatingScaleSteps = NewSteps()}))
        Dim otherSteps As RatingScaleSteps = NewSteps()
        ' Replaces N with X at the same value 0, so only one step id differs. The process control
        ' scale reuses it below.
        otherSteps.RatingStep(0) = NewStep("X", 0)
        Assert.False(practice.compareTo(New RatingScalePractice With {.StepAmount = 3, .RatingScaleSteps = otherSteps}))

        Dim control As New RatingScaleProcessControl With {.StepAmount = 3, .RatingScaleSteps = NewSteps()}
        Assert.True(control.compareTo(New RatingScaleProcessControl With {.StepAmount = 3, .RatingScaleSteps = NewSteps()}))
        Assert.False(control.compareTo(New RatingScaleProcessControl With {.StepAmount = 2, .RatingScaleSteps = NewSteps()}))
        Assert.False(control.compareTo(New RatingScaleProcessControl With {.StepAmount = 3, .RatingScaleSteps = otherSteps}))
    End Sub

    <Fact>
    Public Sub SliderComparerSortsByEachProperty()
        Dim props As SliderComparer.PropToSort() = {SliderComparer.PropToSort.PositionFromLeft, SliderComparer.PropToSort.SliderId, SliderComparer.PropToSort.CapLevel}
        ' Each pair is ordered by one property and the other way round by the others.
        Dim pairs As Slider(,) = {
            {New Slider With {.PositionFromLeft = 1, .SliderId = "S2", .CapLevel = 2}, New Slider With {.PositionFromLeft = 2, .SliderId = "S1", .CapLevel = 1}},
            {New Slider With {.PositionFromLeft = 2, .SliderId = "S1", .CapLevel = 2}, New Slider With {.PositionFromLeft = 1, .SliderId = "S2", .CapLevel = 1}},
            {New Slider With {.PositionFromLeft = 2, .SliderId = "S2", .CapLevel = 1}, New Slider With {.PositionFromLeft = 1, .SliderId = "S1", .CapLevel = 2}}}
        ' Pair i is ascending by props(i). A comparer that reads another property returns the
        ' opposite sign and fails the -1 that AssertSorts expects: pair 0 has positions 1 and 2
        ' but ids S2 and S1.
        For i As Integer = 0 To props.Length - 1
            ' The comparer built without a sort order is expected to sort ascending, and None must
            ' call the pair equal.
            AssertSorts(New SliderComparer(props(i)), New SliderComparer(props(i), SliderComparer.SortOrder.Descending),
                        New SliderComparer(props(i), SliderComparer.SortOrder.None), pairs(i, 0), pairs(i, 1))
        Next
    End Sub

    <Fact>
    Public Sub RatingStepComparerSortsById()
        Dim id As RatingStepComparer.PropToSort = RatingStepComparer.PropToSort.RatingStepId
        ' A RatingScaleStep "A" is compared with a StepUnanswered "B", so the comparer must order
        ' by id across both kinds of step.
        AssertSorts(New RatingStepComparer(id), New RatingStepComparer(id, RatingStepComparer.SortOrder.Descending),
                    New RatingStepComparer(id, RatingStepComparer.SortOrder.None), NewStep("A", 1), New StepUnanswered With {.RatingStepId = "B"})
    End Sub

#End Region

End Class
