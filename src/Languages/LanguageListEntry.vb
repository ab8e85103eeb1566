' Key and Lang pair that XmlSerializer writes as one LanguageListEntry element; the dictionary's
' ReadXml looks for that exact name, so renaming the class stops entries from being read.
Namespace Languages
Public Class LanguageListEntry
    Dim ListEntryKey As String
    Dim ListEntryValue As Lang
    Public Property Key() As String
        Get
            Return ListEntryKey
        End Get
        Set(ByVal Value As String)
            ListEntryKey = Value
        End Set
    End Property
    Public Property Value() As Lang
        Get
            Return ListEntryValue
        End Get
        Set(ByVal Value As Lang)
            ListEntryValue = Value
        End Set
    End Property
End Class
End Namespace
