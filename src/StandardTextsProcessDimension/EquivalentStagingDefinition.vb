' Describes one equivalent staging by its id, the stagings it contains and its background and fore
' colours. It also supplies a comparer that orders such definitions by id, ascending or
' descending, or treats them all as equal.
Namespace StandardTextsProcessDimension

    <CLSCompliant(True)> _
    Public Class EquivalentStagingDefinition

        ' identification of equivalent staging
        Private ESDEquivalentStagingId As String

        ' list of stagings, which are contained within this equivalent staging
        Private ESDStagings As Stagings

        ''' <summary>
        ''' The getters return the same ESColor objects that are stored, so changes made through
        ''' them affect this definition.
        ''' </summary>
        Private ESDBackgroundColor As ESColor

        Private ESDForeColor As ESColor

        Public Property EquivalentStagingId() As String
            Get
                Return ESDEquivalentStagingId
            End Get
            Set(ByVal Value As String)
                ESDEquivalentStagingId = Value
            End Set
        End Property

        Public Property ESBackgroundColor() As ESColor
            Get
                Return ESDBackgroundColor
            End Get
            Set(ByVal Value As ESColor)
                ESDBackgroundColor = Value
            End Set
        End Property

        Public Property ESForeColor() As ESColor
            Get
                Return ESDForeColor
            End Get
            Set(ByVal Value As ESColor)
                ESDForeColor = Value
            End Set
        End Property

        Public Property Stagings() As Stagings
            Get
                Return ESDStagings
            End Get
            Set(ByVal Value As Stagings)
                ESDStagings = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Sort class for comparing 2 Equivalent Staging Definitions
    ''' </summary>
    ''' <remarks></remarks>
    Public Class EquivalentStagingDefinitionComparer : Implements IComparer(Of EquivalentStagingDefinition)

        Enum SortOrder
            Ascending = 1
            Descending = 2
            None = 0
        End Enum

        'Defined which property will be compared.
        Enum PropToSort
            EquivalentStagingId
        End Enum


        Private pSortOrder As SortOrder
        Private pPropertyToSort As PropToSort

        Public Sub New(ByVal propertyToSort As PropToSort)
            Me.New(propertyToSort, SortOrder.Ascending)
        End Sub

        Public Sub New(ByVal propertyToSort As PropToSort, ByVal sortOrder As SortOrder)
            pPropertyToSort = propertyToSort
            pSortOrder = sortOrder
        End Sub


        ''' <summary>
        ''' A Nothing x or y makes the property access below throw.
        ''' </summary>
        Public Function Compare(ByVal x As EquivalentStagingDefinition, ByVal y As EquivalentStagingDefinition) As Integer Implements System.Collections.Generic.IComparer(Of EquivalentStagingDefinition).Compare
            Compare = 0
            ' With None every pair compares equal, so sorting imposes no order.
            If pSortOrder = SortOrder.None Then Return 0

            If pPropertyToSort = PropToSort.EquivalentStagingId Then
                ' Ids are compared with VB string operators, which follow the project's Option
                ' Compare setting and treat Nothing like an empty string; for ids "B" and "A",
                ' ascending gives 1, descending gives -1, and equal ids leave 0.
                If x.EquivalentStagingId > y.EquivalentStagingId Then
                    'relation = x - y > 0
                    If pSortOrder = SortOrder.Ascending Then
                        Compare = 1
                    Else
                        ' Any SortOrder other than Ascending or None, including an undefined
                        ' value, lands here and reverses the order.
                        Compare = -1
                    End If
                ElseIf x.EquivalentStagingId < y.EquivalentStagingId Then
                    'relation = x - y < 0
                    If pSortOrder = SortOrder.Ascending Then
                        Compare = -1
                    Else
                        Compare = 1
                    End If
                End If
            End If

        End Function

    End Class

End Namespace
