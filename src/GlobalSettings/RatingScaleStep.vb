Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Lng
Imports Torrelio.QuestTool.Assessment.Base
Imports Torrelio.QuestTool.Assessment.Languages


Namespace GlobalSettings

    ''' <summary>
    ''' RatingScaleStep: 
    ''' </summary>
    Public Class RatingScaleStep
        Inherits RatingStep

        Private stepValue As Double

        Public Property Value() As Double
            Get
                Return Me.stepValue
            End Get
            Set(ByVal Value As Double)
                Me.stepValue = Value
            End Set
        End Property

        ''' <summary>
        ''' compares a RatingScaleStep object with the base RatingScaleStep object and returns true if they are the same
        ''' </summary>
        ''' <param name="ratingScaleStepToCompare">to be checked</param>
        ''' <returns>True = equal, False = different</returns>
        Public Overloads Function compareTo(ByVal ratingScaleStepToCompare As RatingScaleStep) As Boolean
            ' The base comparison runs first, so id, colours and texts are checked before Value.
            If Not MyBase.compareTo(ratingScaleStepToCompare) Then
                Return False
            End If
            ' Value is compared as an exact Double. For example, 0.1 + 0.2 against 0.3 counts as
            ' different.
            If Me.Value <> ratingScaleStepToCompare.Value Then
                Return False
            End If

            Return True
        End Function
    End Class

End Namespace
