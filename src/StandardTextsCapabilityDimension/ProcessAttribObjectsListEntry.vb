' Pairs one string key with one ProcessAttribObject value through public read/write properties,
' the shape an XmlSerializer needs to write a single dictionary entry as its own element.
Namespace StandardTextsCapabilityDimension

    Public Class ProcessAttribObjectsListEntry

        Private ListEntryKey As String
        Private ListEntryValue As ProcessAttribObject

        Public Property Key() As String
            Get
                Return ListEntryKey
            End Get
            Set(ByVal Value As String)
                ListEntryKey = Value
            End Set
        End Property


        Public Property Value() As ProcessAttribObject
            Get
                Return ListEntryValue
            End Get
            Set(ByVal Value As ProcessAttribObject)
                ListEntryValue = Value
            End Set
        End Property

    End Class

End Namespace
