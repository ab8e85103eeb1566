Namespace [const]
''' <summary>
''' Names of the standard slider and attribute legends. Keep the values unchanged, since existing
''' data may use them.
''' </summary>
Public NotInheritable Class ChartingConst
    'should not be made public!!! Only used in CHARTS!!!
    Public Const STANDARD_LEGEND_SLIDER As String = "StandardSliderLegend"
    Public Const STANDARD_LEGEND_ATTRIBUTE As String = "StandardAttributeLegend"

    Private Sub New()
        ' prevents being publicly instantiated
    End Sub
End Class
End Namespace
