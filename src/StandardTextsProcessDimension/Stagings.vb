' Models stagings as a list of StagingElement pairs, each linking a process id to a capability
' level as text. StagingElementComparer orders these pairs by one chosen field for List(Of
' T).Sort, and Stagings holds the list for XML serialization.
Imports System.Collections
Imports System.Xml.Serialization


Namespace StandardTextsProcessDimension
    <CLSCompliant(True)> Public Class StagingElement
        Private SEProcessId As String
        Private SECapabilityLevel As String

        Public Sub New()
        End Sub

        Public Property ProcessId() As String
            Get
                Return Me.SEProcessId
            End Get
            Set(ByVal Value As String)
                Me.SEProcessId = Value
            End Set
        End Property

        Public Property CapabilityLevel() As String
            Get
                Return Me.SECapabilityLevel
            End Get
            Set(ByVal Value As String)
                Me.SECapabilityLevel = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Compares two StagingElement values on the single field chosen at construction and flips the
    ''' sign for Descending; no second field breaks ties, so pairs equal on that field return 0.
    ''' </summary>
    Public Class StagingElementComparer : Implements System.Collections.Generic.IComparer(Of StagingElement)

        Private pSortOrder As SortOrder
        Private pPropertyToSort As PropToSort

        Public Enum SortOrder
            None
            Ascending
            Descending
        End Enum

        Public Enum PropToSort
            ProcessId
            CapabilityLevel
        End Enum

        Public Sub New(ByVal propertyToSort As PropToSort)
            Me.New(propertyToSort, SortOrder.Ascending)
        End Sub

        Public Sub New(ByVal propertyToSort As PropToSort, ByVal sortOrder As SortOrder)
            Me.pPropertyToSort = propertyToSort
            Me.pSortOrder = sortOrder
        End Sub

        ''' <summary>
        ''' Uses VB string comparison, so a CapabilityLevel of "10" sorts before "9" because "1" is
        ''' less than "9"; an unset field compares like an empty string. Both x and y must be
        ''' non-Nothing, since their properties are read directly.
        ''' </summary>
        Public Function Compare(ByVal x As StagingElement, ByVal y As StagingElement) As Integer Implements IComparer(Of StagingElement).Compare

            Dim returnVal As Integer = 0

            ' With None every pair compares equal, so List.Sort may leave elements in any order
            ' because it is not stable.
            If (Me.pSortOrder <> SortOrder.None) Then 'Sort.

                If (Me.pPropertyToSort = PropToSort.ProcessId) Then
                    If (x.ProcessId > y.ProcessId) Then
                        If (Me.pSortOrder = SortOrder.Ascending) Then
                            returnVal = 1
                        Else
                            returnVal = -1
                        End If
                    ElseIf (x.ProcessId < y.ProcessId) Then
                        If (Me.pSortOrder = SortOrder.Ascending) Then
                            returnVal = -1
                        Else
                            returnVal = 1
                        End If
                    End If
                End If

                ' A separate If rather than ElseIf, but only one PropToSort value can match, so at
                ' most one block sets returnVal.
                If (Me.pPropertyToSort = PropToSort.CapabilityLevel) Then
                    If (x.CapabilityLevel > y.CapabilityLevel) Then
                        If (Me.pSortOrder = SortOrder.Ascending) Then
                            returnVal = 1
                        Else
                            returnVal = -1
                        End If
                    ElseIf (x.CapabilityLevel < y.CapabilityLevel) Then
                        If (Me.pSortOrder = SortOrder.Ascending) Then
                            returnVal = -1
                        Else
                            returnVal = 1
                        End If
                    End If
                End If

                Return returnVal
            Else
                'Do not sort.
                Return 0
            End If
        End Function
    End Class

    <CLSCompliant(True)> Public Class Stagings

        Private Sstagings As List(Of StagingElement)

        'Constructor
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The XmlElement attribute writes each list item as a StagingElement element directly
        ''' under Stagings, with no wrapping array element; the list is Nothing until set.
        ''' </summary>
        <XmlElement(ElementName:="StagingElement")> _
        Public Property StagingElements() As List(Of StagingElement)
            Get
                Return Me.Sstagings
            End Get
            Set(ByVal Value As List(Of StagingElement))
                Me.Sstagings = Value
            End Set
        End Property

    End Class
End Namespace
