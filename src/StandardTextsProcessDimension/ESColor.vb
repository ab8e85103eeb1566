' Stores a colour as four separate 16-bit channel values behind the IColor interface.
Namespace StandardTextsProcessDimension
    ''' <summary>
    ''' Class for defining a color used inside equivalent staging
    ''' </summary>
    ''' <remarks></remarks>
    <CLSCompliant(True)> _
    Public Class ESColor
        Implements IColor

        ''' <summary>
        ''' Int16 and Short are the same type, so the properties pass values through without
        ''' conversion; any Short, including a negative value or one above 255, is kept as given.
        ''' </summary>
        Private iAlpha As Int16
        Private iRed As Int16
        Private iGreen As Int16
        Private iBlue As Int16

        ''' <summary>
        ''' A channel that is never set reads 0.
        ''' </summary>
        Public Property Alpha() As Short Implements IColor.Alpha
            Get
                Return iAlpha
            End Get
            Set(ByVal Value As Short)
                iAlpha = Value
            End Set
        End Property

        Public Property Blue() As Short Implements IColor.Blue
            Get
                Return iBlue
            End Get
            Set(ByVal Value As Short)
                iBlue = Value
            End Set
        End Property

        Public Property Green() As Short Implements IColor.Green
            Get
                Return iGreen
            End Get
            Set(ByVal Value As Short)
                iGreen = Value
            End Set
        End Property

        Public Property Red() As Short Implements IColor.Red
            Get
                Return iRed
            End Get
            Set(ByVal Value As Short)
                iRed = Value
            End Set
        End Property

    End Class

End Namespace
