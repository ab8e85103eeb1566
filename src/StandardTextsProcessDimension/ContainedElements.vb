Namespace StandardTextsProcessDimension

    ''' <summary>
    ''' Child elements of a hierarchy (sub-hierarchy or processes)
    ''' </summary>
    ''' <remarks></remarks>
    <CLSCompliant(True)> _
    Public Class ContainedElements
        ''' <summary>
        ''' Holds HierarchyElement items only. The XmlElement attribute on the property writes each
        ''' one as a repeated HierarchyElement element with no wrapper, and XmlSerializer rejects
        ''' any other item type.
        ''' </summary>
        Private containedElements As System.Collections.ArrayList   'of HierarchyElement

        ''' <summary>
        ''' list of child elements (Subhierarchies / Processes)
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Xml.Serialization.XmlElement(Type:=GetType(HierarchyElement))> _
        Public Property HierarchyElements() As System.Collections.ArrayList
            Get
                Return containedElements
            End Get
            Set(ByVal Value As System.Collections.ArrayList)
                containedElements = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Class representing an element of a hierarchy
    ''' </summary>
    ''' <remarks></remarks>
    Public Class HierarchyElement

        ''' <summary>
        ''' According to the Hierarchy remarks, this id names either a sub-hierarchy or a process.
        ''' </summary>
        Private HirElemId As String

        ''' <summary>
        ''' The Id (former ContainedElementId, RefId or ProcessId)
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ElementId() As String
            Get
                Return HirElemId
            End Get
            Set(ByVal Value As String)
                HirElemId = Value
            End Set
        End Property

    End Class
End Namespace
