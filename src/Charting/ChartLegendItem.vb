' Holds one chart legend entry: a numeric id, acronym and explanation texts keyed by language, and
' a foreground and a background colour. The class only stores values and has no logic.
' ChartLegendItemComparer reads Id, Acronym and Explanation to order items, looking the two texts
' up by a language id.
Imports Torrelio.QuestTool.Assessment.Languages

Namespace Charting
<CLSCompliant(True)> _
Public Class ChartLegendItem
    ''' <summary>
    ''' Compared as an integer when sorting by Id; nothing here requires it to be unique.
    ''' </summary>
    Private pId As Integer
    ''' <summary>
    ''' Left Nothing by the constructor. It must be set before sorting by acronym, because the
    ''' comparer looks it up by language id directly.
    ''' </summary>
    Private pAcronym As LanguageDependentTextsDictionary
    Private pExplanation As LanguageDependentTextsDictionary
    Private pForeColor As ChartColor
    Private pBackgroundColor As ChartColor

    Public Sub New()
    End Sub

    Public Property Id() As Integer
        Get
            Return pId
        End Get
        Set(value As Integer)
            pId = value
        End Set
    End Property

    Public Property Acronym() As LanguageDependentTextsDictionary
        Get
            Return pAcronym
        End Get
        Set(value As LanguageDependentTextsDictionary)
            pAcronym = value
        End Set
    End Property

    Public Property Explanation() As LanguageDependentTextsDictionary
        Get
            Return pExplanation
        End Get
        Set(value As LanguageDependentTextsDictionary)
            pExplanation = value
        End Set
    End Property

    Public Property ForeColor() As ChartColor
        Get
            Return pForeColor
        End Get
        Set(value As ChartColor)
            pForeColor = value
        End Set
    End Property

    Public Property BackgroundColor() As ChartColor
        Get
            Return pBackgroundColor
        End Get
        Set(value As ChartColor)
            pBackgroundColor = value
        End Set
    End Property
End Class
End Namespace
