' Key and ChartLegend pair that ChartLegendDictionary serializes with XmlSerializer, one per
' dictionary item. Its ReadXml loop matches elements by this class name, so renaming the class
' stops reading.
Namespace Charting
Public Class ChartLegendListEntry
    Private pkey As String
    Private pValue As ChartLegend

    Public Sub New()
    End Sub

    Public Property Key() As String
        Get
            Return pkey
        End Get
        Set(value As String)
            pkey = value
        End Set
    End Property

    Public Property Value() As ChartLegend
        Get
            Return pValue
        End Get
        Set(value As ChartLegend)
            pValue = value
        End Set
    End Property
End Class
End Namespace
