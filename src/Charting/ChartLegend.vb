Imports System.Xml.Serialization

Namespace Charting

  ''' <summary>
  ''' A legend is identified by a legend id. A legend object
  ''' contains a list of ChartLegendItem objects.
  ''' </summary>
  <CLSCompliant(True)> _
  Public Class ChartLegend

    ''' <summary>
    ''' Required by XmlSerializer.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Property ChartLegendId() As String
      Get
        Return Me.pChartLegendId
      End Get
      Set(value As String)
        Me.pChartLegendId = value
      End Set
    End Property
    Dim pChartLegendId As String

    ''' <summary>
    ''' With XmlElement on the list, items are written as repeated ChartLegendItem elements directly
    ''' inside ChartLegend, with no wrapping ChartLegendItems element.
    ''' </summary>
    <XmlElement(ElementName:="ChartLegendItem")> _
     Public Property ChartLegendItems As List(Of ChartLegendItem)
      Get
        Return Me.pChartLegendItems
      End Get
      Set(value As List(Of ChartLegendItem))
        Me.pChartLegendItems = value
      End Set
    End Property
    Dim pChartLegendItems As List(Of ChartLegendItem)

  End Class

End Namespace
