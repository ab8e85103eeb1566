' A rating step that adds an upper and a lower threshold, each kept as an unparsed string.
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Lng
Imports Torrelio.QuestTool.Assessment.Base
Imports Torrelio.QuestTool.Assessment.Languages


Namespace GlobalSettings

    ''' <summary>
    ''' RatingScaleStepAtt: 
    ''' </summary>
    Public Class RatingScaleStepAtt
        Inherits RatingStep

        ''' <summary>
        ''' The inherited RatingStep.compareTo does not look at either threshold, and nothing here
        ''' checks that the lower one sits below the upper one.
        ''' </summary>
        Private stepAttUpperThreshold As String
        Private stepAttLowerThreshold As String

        Public Property UpperThreshold() As String
            Get
                Return Me.stepAttUpperThreshold
            End Get
            Set(ByVal Value As String)
                Me.stepAttUpperThreshold = Value
            End Set
        End Property
        Public Property LowerThreshold() As String
            Get
                Return Me.stepAttLowerThreshold
            End Get
            Set(ByVal Value As String)
                Me.stepAttLowerThreshold = Value
            End Set
        End Property

    End Class

End Namespace
