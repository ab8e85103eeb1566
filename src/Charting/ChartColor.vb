' Stores a color as four Integer channels, red, green, blue and alpha. Values are neither clamped
' nor checked, so 300 or -1 is stored as given; any conversion to a drawing color must handle the
' range.
Namespace Charting
<CLSCompliant(True)> _
Public Class ChartColor

    Dim colRed As Integer
    Dim colGreen As Integer
    Dim colBlue As Integer
    ''' <summary>
    ''' Alpha defaults to 0 like the other channels on a new instance.
    ''' </summary>
    Dim colAlpha As Integer

    Public Property Red() As Integer
        Get
            Return colRed
        End Get
        Set(ByVal value As Integer)
            colRed = value
        End Set
    End Property
    Public Property Green() As Integer
        Get
            Return colGreen
        End Get
        Set(ByVal value As Integer)
            colGreen = value
        End Set
    End Property
    Public Property Blue() As Integer
        Get
            Return colBlue
        End Get
        Set(ByVal value As Integer)
            colBlue = value
        End Set
    End Property
    Public Property Alpha() As Integer
        Get
            Return colAlpha
        End Get
        Set(ByVal value As Integer)
            colAlpha = value
        End Set
    End Property

End Class
End Namespace
