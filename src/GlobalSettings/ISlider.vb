Imports Torrelio.QuestTool.Assessment.Languages

Namespace GlobalSettings
''' <summary>
''' This interface outlines the properties of a Slider. It can fe filled with values from a global or within a module and is then handed over to a factory that will create it.
''' </summary>
''' <remarks>Properties mainly concern the creation and displaying of the slider. This is NOT the answering slider of a question.</remarks>
Public Interface ISlider

#Region "properties"

    ''' <summary>
    ''' Where from the left is this slider supposed to start.
    ''' </summary>
    Property PositionFromLeft As Integer

    ''' <summary>
    ''' The unique id which will not change over time.
    ''' </summary>
    Property SliderId As String

    ''' <summary>
    ''' The caplevel used to cap the values in the process of creating the slider. This is NOT the value used in answering questions.
    ''' </summary>
    Property CapLevel As Integer

    ''' <summary>
    ''' This property holds a language dependent acronym of the slider.
    ''' </summary>
    Property Acronym As LanguageDependentTextsDictionary

    ''' <summary>
    ''' This property holds a language dependent name of the slider.
    ''' </summary>
    Property Name As LanguageDependentTextsDictionary

#End Region

End Interface
End Namespace
