' Sorts RatingStep objects by RatingStepId for any sorter that takes an IComparer, such as
' ArrayList.Sort, in ascending or descending order, or leaves them unordered.
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Lng
Imports Torrelio.QuestTool.Assessment.Base
Imports Torrelio.QuestTool.Assessment.Languages


Namespace GlobalSettings

    ''' <summary>
    ''' IComparer for sorting RatingSteps
    ''' </summary>
    Public Class RatingStepComparer
        Implements IComparer

        ''' <summary>
        ''' Ascending is the default sort order.
        ''' </summary>
        Public Sub New(ByVal propertyToSort As PropToSort)
            Me.New(propertyToSort, SortOrder.Ascending)
        End Sub

        Public Sub New(ByVal propertyToSort As PropToSort, ByVal sortOrder As SortOrder)
            Me.pPropertyToSort = propertyToSort
            Me.pSortOrder = sortOrder
        End Sub

        Private pSortOrder As SortOrder
        Private pPropertyToSort As PropToSort

        Public Enum PropToSort
            RatingStepId
        End Enum

        Public Enum SortOrder
            None
            Ascending
            Descending
        End Enum

        ''' <summary>
        ''' Both arguments are cast to RatingStep, so any other type throws InvalidCastException.
        ''' With SortOrder.None every pair returns 0 before any id is read. Ids use the VB string
        ''' operators, and equal ids give 0. Example: ids A and B give -1 when ascending and 1 when
        ''' descending.
        ''' </summary>
        Public Function Compare(ByVal x1 As Object, ByVal y1 As Object) As Integer Implements IComparer.Compare
            Dim stepResult As Int32
            Dim step1 As RatingStep = CType(x1, RatingStep)
            Dim step2 As RatingStep = CType(y1, RatingStep)

            stepResult = 0

            If Me.pSortOrder = SortOrder.None Then
                Return 0
            End If

            If Me.pPropertyToSort = PropToSort.RatingStepId Then
                If step1.RatingStepId > step2.RatingStepId Then
                    If Me.pSortOrder = SortOrder.Ascending Then
                        stepResult = 1
                    Else
                        stepResult = -1
                    End If
                ElseIf step1.RatingStepId < step2.RatingStepId Then
                    If Me.pSortOrder = SortOrder.Ascending Then
                        stepResult = -1
                    Else
                        stepResult = 1
                    End If
                End If
            End If

            Return stepResult
        End Function
    End Class

End Namespace
