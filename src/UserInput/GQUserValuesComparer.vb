' Orders UserValueListEntry objects by their Key string for non-generic sorting through IComparer,
' with the direction fixed when the comparer is built. Ascending gives the natural key order,
' Descending flips the sign, and None makes every pair compare equal.
Namespace UserInput

#Region "GQ User Values Sort Class"
    ' Create a class which implements the IComparer interface.
    Public Class GQUserValuesComparer
        Implements IComparer

        Private pSortOrder As SortOrder
        Private pPropertyToSort As PropToSort

        ' Either specify it in the constructor,
        Public Enum PropToSort
            Key
        End Enum
        Public Enum SortOrder
            Ascending = 1
            Descending = 2
            None = 0
        End Enum
        Public Sub New(propertyToSort As PropToSort)
            Me.New(propertyToSort, SortOrder.Ascending)
        End Sub
        ' Or specify it in the constructor call for the class
        Public Sub New(propertyToSort As PropToSort, sortOrder As SortOrder)
            Me.pPropertyToSort = propertyToSort
            pSortOrder = sortOrder
        End Sub

        ' The class must implement the Compare method 
        Public Function Compare(ByVal x1 As Object, ByVal y1 As Object) As Integer Implements IComparer.Compare
            ' Both arguments must be UserValueListEntry instances; anything else makes CType throw
            ' InvalidCastException.
            Dim usvX As UserValueListEntry = CType(x1, UserValueListEntry)
            Dim usvY As UserValueListEntry = CType(y1, UserValueListEntry)

            Dim CompareReturnvalue = 0
            ' With None, every pair reports equal, so the sort imposes no order of its own.
            If (pSortOrder = SortOrder.None) Then
                Return 0
            End If
            If Me.pPropertyToSort = PropToSort.Key Then
                ' Keys use VB string comparison, subject to the Option Compare setting; for keys A
                ' and B, Ascending returns -1 and Descending returns 1, and equal keys fall
                ' through to 0.
                If usvX.Key > usvY.Key Then
                    If pSortOrder = SortOrder.Ascending Then
                        CompareReturnvalue = 1
                    Else
                        CompareReturnvalue = -1
                    End If
                ElseIf usvX.Key < usvY.Key Then
                    If pSortOrder = SortOrder.Ascending Then
                        CompareReturnvalue = -1
                    Else
                        CompareReturnvalue = 1
                    End If
                End If
            End If


            Return CompareReturnvalue

        End Function

    End Class
#End Region
End Namespace
