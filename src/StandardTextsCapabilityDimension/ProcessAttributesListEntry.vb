Namespace StandardTextsCapabilityDimension

    ''' <summary>
    ''' The type name is the element name that ProcessAttributesDictionary.ReadXml matches
    ''' literally. Renaming the class without changing that string makes reading fail.
    ''' </summary>
    Public Class ProcessAttributesListEntry
        'historically named 'Entry' for 'ListEntry'. 'Key' is Key and so on.
        'next time name variables by class name

        Private ListEntryKey As String
        Private ListEntryValue As ProcessAttrib

        Public Property Key() As String
            Get
                Return Me.ListEntryKey
            End Get
            Set(ByVal Value As String)
                ListEntryKey = Value
            End Set
        End Property


        Public Property Value() As ProcessAttrib
            Get
                Return Me.ListEntryValue
            End Get
            Set(ByVal Value As ProcessAttrib)
                Me.ListEntryValue = Value
            End Set
        End Property

    End Class

End Namespace
