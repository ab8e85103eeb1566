Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Lng
Imports Torrelio.QuestTool.Assessment.Base
Imports Torrelio.QuestTool.Assessment.Languages


Namespace GlobalSettings

    ''' <summary>
    ''' StepUnanswered: 
    ''' </summary>
    <CLSCompliant(True)> Public Class StepUnanswered
        Inherits RatingStep

    End Class

End Namespace
