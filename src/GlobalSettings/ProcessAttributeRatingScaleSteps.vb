' Holds the rating steps of a scale together with a StepUnanswered value.
Imports System.Xml.Serialization

Namespace GlobalSettings
<CLSCompliant(True)> _
Public Class ProcessAttributeRatingScaleSteps
    Private rssStep As ArrayList
    Private rssUnanswered As StepUnanswered

    ''' <summary>
    ''' XmlSerializer writes each list item as its own RatingStep element, with no wrapping element.
    ''' Items must be RatingScaleStepAtt objects to serialize.
    ''' </summary>
    <XmlElement(Type:=GetType(RatingScaleStepAtt))> _
    Public Property RatingStep() As ArrayList
        Get
            Return rssStep
        End Get
        Set(value As ArrayList)
            rssStep = value

        End Set
    End Property

    Public Property StepUnanswered() As StepUnanswered
        Get
            Return rssUnanswered
        End Get
        Set(value As StepUnanswered)
            rssUnanswered = value

        End Set
    End Property

End Class
End Namespace
