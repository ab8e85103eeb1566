' Describes one chart: its id, legend id, localized name and axis titles, chart type, axis and
' value data bases, stacking, axis visibility, two colors and a sort key. All values are plain
' stored fields; the Integer type and basis properties are not checked against the private enums,
' which only give names to the values 0 to 2. The copy constructor duplicates every property of
' another chart by assignment, so value fields become independent while the copy and the source
' share the same dictionary and ChartColor objects.
Imports Torrelio.QuestTool.Assessment.Languages

Namespace Charting
<CLSCompliant(True)> _
Public Class AssessmentChart

    ''' <summary>
    ''' Names for chart type values, Bar 0 and Pie 1; ChartType itself is an Integer and accepts any
    ''' value.
    ''' </summary>
    Private Enum ChartTypeName
        Bar = 0
        Pie = 1
    End Enum

    ''' <summary>
    ''' Names the 0 to 2 values an axis data basis can take; AxisXDataBasis and AxisYDataBasis store
    ''' Integers with no range check.
    ''' </summary>
    Private Enum DataBasisName
        ProcessAttribute = 0
        CapabilityLevel = 1
        Processes = 2
    End Enum


    ''' <summary>
    ''' Value names for DataValueBasis, which keeps its number in chartSeriesSet.
    ''' </summary>
    Private Enum DataValues
        Stepscale = 0
        Reached = 1
        Percent = 2
    End Enum

#Region "Properties"

    Dim chartChartName As LanguageDependentTextsDictionary
    Dim chartXvisible As Boolean
    Dim chartChartId As String
    Dim chartYvisible As Boolean
    Dim chartYtext As LanguageDependentTextsDictionary
    Dim chartXtext As LanguageDependentTextsDictionary
    Dim chartStacked As Boolean
    Dim chartChartType As Integer
    Dim chartColorReached As ChartColor
    Dim chartSeriesSet As Integer
    Dim chartYDataBasis As Integer
    Dim chartXDataBasis As Integer
    Dim chartPercentCol As ChartColor
    Dim chartSortOrderUnderParent As String


    ''' <summary>
    ''' Leaves every reference Nothing, every Boolean False and every Integer 0.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies property by property; assChart must not be Nothing, since reading its first property
    ''' would throw NullReferenceException. ChartName, AxisXText, AxisYText and both colors are
    ''' reference types, so changing the contents of one afterwards shows up in both charts; assign
    ''' new instances to keep them apart.
    ''' </summary>
    Public Sub New(assChart As AssessmentChart)
        Me.AxisXDataBasis = assChart.AxisXDataBasis
        Me.AxisXText = assChart.AxisXText
        Me.AxisXVisible = assChart.AxisXVisible
        Me.AxisYDataBasis = assChart.AxisYDataBasis
        Me.AxisYText = assChart.AxisYText
        Me.AxisYVisible = assChart.AxisYVisible
        Me.ChartId = assChart.ChartId
        Me.ChartName = assChart.ChartName
        Me.ChartType = assChart.ChartType
        Me.DataValueBasis = assChart.DataValueBasis
        Me.PercentColor = assChart.PercentColor
        Me.ReachedColor = assChart.ReachedColor
        Me.SortOrderUnderParent = assChart.SortOrderUnderParent
        Me.Stacked = assChart.Stacked
        ' ChartLegendId is copied last; any new property must also be added to this list, or
        ' copies will not carry it.
        Me.ChartLegendId = assChart.ChartLegendId
    End Sub

    Public Property ChartId() As String
        Get
            Return Me.chartChartId
        End Get
        Set(value As String)
            Me.chartChartId = value
        End Set
    End Property

    Dim pChartLegendId As String
    Public Property ChartLegendId() As String
        Get
            Return Me.pChartLegendId
        End Get
        Set(value As String)
            Me.pChartLegendId = value
        End Set
    End Property

    Public Property ChartName() As LanguageDependentTextsDictionary
        Get
            Return Me.chartChartName
        End Get
        Set(ByVal value As LanguageDependentTextsDictionary)
            Me.chartChartName = value
        End Set
    End Property

    Public Property ChartType() As Integer
        Get
            Return chartChartType
        End Get
        Set(ByVal value As Integer)
            chartChartType = value
        End Set
    End Property
    Public Property Stacked() As Boolean
        Get
            Return chartStacked
        End Get
        Set(ByVal Value As Boolean)
            chartStacked = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes chartSeriesSet, whose name differs from the property's.
    ''' </summary>
    Public Property DataValueBasis() As Integer
        Get
            DataValueBasis = chartSeriesSet
        End Get
        Set(ByVal Value As Integer)
            chartSeriesSet = Value
        End Set
    End Property

    Public Property AxisXDataBasis() As Integer
        Get
            AxisXDataBasis = chartXDataBasis
        End Get
        Set(ByVal Value As Integer)
            chartXDataBasis = Value
        End Set
    End Property

    Public Property AxisXText() As LanguageDependentTextsDictionary
        Get
            Return chartXtext
        End Get
        Set(ByVal value As LanguageDependentTextsDictionary)
            chartXtext = value
        End Set
    End Property

    Public Property AxisXVisible() As Boolean
        Get
            Return chartXvisible
        End Get
        Set(ByVal Value As Boolean)
            chartXvisible = Value
        End Set
    End Property
    Public Property AxisYDataBasis() As Integer
        Get
            AxisYDataBasis = chartYDataBasis
        End Get
        Set(ByVal Value As Integer)
            chartYDataBasis = Value
        End Set
    End Property

    Public Property AxisYText() As LanguageDependentTextsDictionary
        Get
            Return chartYtext
        End Get
        Set(ByVal value As LanguageDependentTextsDictionary)
            chartYtext = value
        End Set
    End Property

    Public Property AxisYVisible() As Boolean
        Get
            Return chartYvisible
        End Get
        Set(ByVal Value As Boolean)
            chartYvisible = Value
        End Set
    End Property
    Public Property ReachedColor() As ChartColor
        Get
            Return chartColorReached
        End Get
        Set(ByVal Value As ChartColor)
            chartColorReached = Value
        End Set
    End Property

    Public Property PercentColor() As ChartColor
        Get
            PercentColor = chartPercentCol
        End Get
        Set(ByVal Value As ChartColor)
            chartPercentCol = Value
        End Set
    End Property

    Public Property SortOrderUnderParent() As String
        Get
            Return chartSortOrderUnderParent
        End Get
        Set(ByVal Value As String)
            chartSortOrderUnderParent = Value
        End Set
    End Property
#End Region

End Class
End Namespace
