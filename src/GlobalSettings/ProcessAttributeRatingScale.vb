' Describes a process attribute rating scale as a step count plus its step definitions in
' ProcessAttributeRatingScaleSteps.
Namespace GlobalSettings
<CLSCompliant(True)> _
Public Class ProcessAttributeRatingScale
    Private rsSteps As ProcessAttributeRatingScaleSteps

    ''' <summary>
    ''' Stored apart from the list in RatingScaleSteps; nothing here checks that the two agree.
    ''' </summary>
    Private rsAmount As Integer
    Public Property StepAmount() As Integer
        Get
            Return rsAmount
        End Get
        Set(value As Integer)
            rsAmount = value

        End Set
    End Property

    Public Property RatingScaleSteps() As ProcessAttributeRatingScaleSteps
        Get
            Return rsSteps
        End Get
        Set(value As ProcessAttributeRatingScaleSteps)
            rsSteps = value

        End Set
    End Property

End Class
End Namespace
