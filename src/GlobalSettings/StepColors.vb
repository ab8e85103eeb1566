' Stores each colour as separate red, green and blue integers and pairs them into a back colour
' and a fore colour for a rating step. RatingStep.compareTo reads all six components to decide
' whether two steps share their colours.
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Lng
Imports Torrelio.QuestTool.Assessment.Base
Imports Torrelio.QuestTool.Assessment.Languages


Namespace GlobalSettings

    ''' <summary>
    ''' StepColor: red, green and blue part of a color
    ''' </summary>
    <CLSCompliant(True)> Public Class StepColor

        ''' <summary>
        ''' The components are plain integers with no range check, so values outside the usual 0 to
        ''' 255 are kept as given.
        ''' </summary>
        Private colRed As Integer
        Private colGreen As Integer
        Private colBlue As Integer

        Public Property Red() As Integer
            Get
                Return Me.colRed
            End Get
            Set(ByVal Value As Integer)
                Me.colRed = Value
            End Set
        End Property

        Public Property Green() As Integer
            Get
                Return Me.colGreen
            End Get
            Set(ByVal Value As Integer)
                Me.colGreen = Value
            End Set
        End Property

        Public Property Blue() As Integer
            Get
                Return Me.colBlue
            End Get
            Set(ByVal Value As Integer)
                Me.colBlue = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' StepColors: back and fore color of a step
    ''' </summary>
    <CLSCompliant(True)> Public Class StepColors

        ''' <summary>
        ''' Both start as Nothing, and RatingStep.compareTo reads through each one, so both must be
        ''' set before steps are compared.
        ''' </summary>
        Private scolBack As StepColor
        Private scolFore As StepColor

        Public Property StepBackColor() As StepColor
            Get
                Return Me.scolBack
            End Get
            Set(ByVal Value As StepColor)
                Me.scolBack = Value
            End Set
        End Property

        Public Property StepForeColor() As StepColor
            Get
                Return Me.scolFore
            End Get
            Set(ByVal Value As StepColor)
                Me.scolFore = Value
            End Set
        End Property

    End Class

End Namespace
