' Key and FixText pair that FixTextsDictionary writes with XmlSerializer, one per item and sorted
' by key. Its ReadXml matches elements by this class name, so renaming the class stops reading.
Namespace FixTexts02
Public Class FixTextListEntry
    Private ListEntryKey As String
    Private ListEntryValue As FixText


    Public Property Key() As String
        Get
            Return ListEntryKey
        End Get
        Set(value As String)
            ListEntryKey = value

        End Set
    End Property

    Public Property Value() As FixText
        Get
            Return ListEntryValue
        End Get
        Set(value As FixText)
            ListEntryValue = value

        End Set
    End Property

End Class
End Namespace
