Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Lng
Imports Torrelio.QuestTool.Assessment.Base
Imports Torrelio.QuestTool.Assessment.Languages

Namespace GlobalSettings
    ''' <summary>
    ''' RatingScales: 
    ''' </summary>
    <CLSCompliant(True)> Public Class RatingScales

        ''' <summary>
        ''' Each scale is held separately and is Nothing until set. Nothing in this class creates or
        ''' compares the three.
        ''' </summary>
        Private rsPractice As RatingScalePractice
        Private rsProcessControl As RatingScaleProcessControl
        Private rsAttribute As ProcessAttributeRatingScale

        Public Property RatingScalePractice() As RatingScalePractice
            Get
                Return Me.rsPractice
            End Get
            Set(ByVal Value As RatingScalePractice)
                Me.rsPractice = Value
            End Set
        End Property

        Public Property RatingScaleProcessControl() As RatingScaleProcessControl
            Get
                Return Me.rsProcessControl
            End Get
            Set(ByVal Value As RatingScaleProcessControl)
                Me.rsProcessControl = Value
            End Set
        End Property

        Public Property RatingScaleAttribute() As ProcessAttributeRatingScale
            Get
                Return Me.rsAttribute
            End Get
            Set(ByVal Value As ProcessAttributeRatingScale)
                Me.rsAttribute = Value
            End Set
        End Property

    End Class
    ''' <summary>
    ''' Practice: applied to MappingBetweenBaseConceptsAndPA, using  ProcessConf
    ''' </summary>
    ''' <remarks>
    ''' Root under card. Options may differ from one CARD to another
    ''' </remarks>
    <CLSCompliant(True)> _
    Public Class RatingScalePractice
        Implements IRatingScale

        Private rsSteps As RatingScaleSteps
        Private rsAmount As Integer

        Public Property StepAmount() As Integer Implements IRatingScale.StepAmount
            Get
                Return rsAmount
            End Get
            Set(ByVal Value As Integer)
                rsAmount = Value
            End Set
        End Property
        Public Property RatingScaleSteps() As RatingScaleSteps Implements IRatingScale.RatingScaleSteps
            Get
                Return rsSteps
            End Get
            Set(ByVal Value As RatingScaleSteps)
                rsSteps = Value
            End Set
        End Property

        ''' <summary>
        ''' compare a RatingScalePractice object with the base RatingScalePractice object and returns true if they are the same
        ''' </summary>
        ''' <param name="ratingScalePracticeToCheck">to be checked</param>
        ''' <returns>True = equal, False = different</returns>
        Public Function compareTo(ByVal ratingScalePracticeToCheck As RatingScalePractice) As Boolean
            ' The argument, its RatingScaleSteps and this object's RatingScaleSteps must not be
            ' Nothing.
            ' StepAmount is compared on its own. It is not checked against the number of steps,
            ' which the steps comparison covers separately.
            If Me.StepAmount <> ratingScalePracticeToCheck.StepAmount Then
                Return False
            End If
            ' Steps are compared by position, so the same steps in another order count as
            ' different.
            If Me.RatingScaleSteps.compareTo(ratingScalePracticeToCheck.RatingScaleSteps) = False Then
                Return False
            End If

            Return True
        End Function

    End Class
    ''' <summary>
    ''' ProcessControl: applied to ProcessAssessment, using ProcessConfiguration
    ''' </summary>
    ''' <remarks>
    ''' Root under card. Options may differ from one CARD to another
    ''' </remarks>
    <CLSCompliant(True)> _
    Public Class RatingScaleProcessControl
        Implements IRatingScale

        Private rsSteps As RatingScaleSteps
        Private rsAmount As Integer

        Public Property StepAmount() As Integer Implements IRatingScale.StepAmount
            Get
                Return rsAmount
            End Get
            Set(ByVal Value As Integer)
                rsAmount = Value
            End Set
        End Property
        Public Property RatingScaleSteps() As RatingScaleSteps Implements IRatingScale.RatingScaleSteps
            Get
                Return rsSteps
            End Get
            Set(ByVal Value As RatingScaleSteps)
                rsSteps = Value
            End Set
        End Property

        ''' <summary>
        ''' compare a RatingScaleProcessControl object with the base RatingScaleProcessControl object and returns true if they are the same
        ''' </summary>
        ''' <param name="ratingScaleProcessControlToCheck">to be checked</param>
        ''' <returns>True = equal, False = different</returns>
        Public Function compareTo(ByVal ratingScaleProcessControlToCheck As RatingScaleProcessControl) As Boolean
            ' The same rules apply as in RatingScalePractice.compareTo. The argument and both step
            ' lists must not be Nothing, StepAmount is compared first, then the steps by position.
            If Me.StepAmount <> ratingScaleProcessControlToCheck.StepAmount Then
                Return False
            End If
            If Me.RatingScaleSteps.compareTo(ratingScaleProcessControlToCheck.RatingScaleSteps) = False Then
                Return False
            End If

            Return True
        End Function
    End Class

End Namespace
