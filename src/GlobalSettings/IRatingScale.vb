Namespace GlobalSettings
''' <summary>
''' This interface defines the properties that are relevant for a RatingScale object. It is to be filled cy individual class or a program.
''' </summary>
<CLSCompliant(True)> Public Interface IRatingScale

#Region "properties"

    ''' <summary>
    ''' This property contains the global rating-scale.
    ''' </summary>
    Property RatingScaleSteps As Torrelio.QuestTool.Assessment.GlobalSettings.RatingScaleSteps

    ''' <summary>
    ''' The number of levels contained in the ratingscale.
    ''' </summary>
    Property StepAmount As Integer

#End Region

End Interface
End Namespace
