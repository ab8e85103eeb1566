''' <summary>
''' Describes a color as four read-write Short channels: alpha, red, green and blue.
''' </summary>
<CLSCompliant(True)> Public Interface IColor

#Region "properties"

    Property Alpha As Short

    Property Red As Short

    Property Green As Short

    Property Blue As Short

#End Region

End Interface
