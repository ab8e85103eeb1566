' Wraps a list of EquivalentStagingDefinition objects for XML serialization.
Namespace StandardTextsProcessDimension

    <CLSCompliant(True)> _
    Public Class EquivalentStagingList

        Private ESLEquivalentStagingDefinitions As Generic.List(Of EquivalentStagingDefinition)

        ''' <summary>
        ''' Items are written as repeated EquivalentStagingDefinition elements directly inside the
        ''' parent, with no wrapping list element.
        ''' </summary>
        <Xml.Serialization.XmlElement(ElementName:="EquivalentStagingDefinition")> _
        Public Property EquivalentStagingDefinitions() As Generic.List(Of EquivalentStagingDefinition)
            Get
                Return ESLEquivalentStagingDefinitions
            End Get
            Set(ByVal Value As Generic.List(Of EquivalentStagingDefinition))
                ESLEquivalentStagingDefinitions = Value
            End Set
        End Property

    End Class

End Namespace
