' A key and AssessmentChart pair serialized as one dictionary entry; ReadXml matches entries by
' this class's name, so renaming it changes the element name it must find.
Namespace Charting
Public Class AssessmentChartsListEntry

    Dim ListEntryKey As String
    Dim ListEntryValue As AssessmentChart

    Public Property Key() As String
        Get
            Return ListEntryKey
        End Get
        Set(ByVal Value As String)
            ListEntryKey = Value
        End Set
    End Property
    Public Property Value() As AssessmentChart
        Get
            Return ListEntryValue
        End Get
        Set(ByVal Value As AssessmentChart)
            ListEntryValue = Value
        End Set
    End Property

End Class
End Namespace
