' Orders DocumentListEntry objects by Id, DocId or Link, in ascending or descending order or not
' at all. It follows the same pattern as ChartLegendItemComparer but needs no language id. The
' constructors store the choice and Compare applies it.
Namespace DocumentList
Public Class DocumentListEntryComparer
    Implements IComparer(Of DocumentListEntry)

    Private pSortOrder As SortOrder
    Private pPropertyToSort As PropToSort

    ' pubic constructors
    Public Sub New(ByVal propertyToSort As PropToSort)
        Me.New(propertyToSort, SortOrder.Ascending)
    End Sub

    Public Sub New(ByVal propertyToSort As PropToSort, ByVal sortOrder As SortOrder)
        pPropertyToSort = propertyToSort
        pSortOrder = sortOrder
    End Sub

    Public Enum SortOrder
        Ascending = 1
        Descending = 2
        None = 0
    End Enum

    Public Enum PropToSort
        Id
        DocId
        Link
    End Enum

    ''' <summary>
    ''' Returns -1, 0 or 1, and returns 0 for SortOrder.None or for equal keys. Any order other than
    ''' Ascending sorts descending. Ids are compared as integers. DocId and Link use VB string
    ''' operators, which follow Option Compare and treat Nothing as an empty string, so a Nothing
    ''' link and an empty link tie. Example: DocId B against A in ascending order gives 1.
    ''' </summary>
    Public Function Compare(ByVal x As DocumentListEntry, ByVal y As DocumentListEntry) As Integer Implements IComparer(Of DocumentListEntry).Compare
        Dim returnVal = 0

        ' SortOrder.None returns before x or y is read, so even Nothing entries give 0 here.
        If (pSortOrder = SortOrder.None) Then
            Return 0 ' no comparing
        End If

        If pPropertyToSort = PropToSort.Id Then
            If x.Id > y.Id Then
                If pSortOrder = SortOrder.Ascending Then
                    returnVal = 1
                Else
                    returnVal = -1
                End If
            Else 'x.Id < y.Id
                If x.Id < y.Id Then
                    If pSortOrder = SortOrder.Ascending Then
                        returnVal = -1
                    Else
                        returnVal = 1
                    End If
                End If
            End If
        End If

        If pPropertyToSort = PropToSort.DocId Then
            If x.DocId > y.DocId Then
                If pSortOrder = SortOrder.Ascending Then
                    returnVal = 1
                Else
                    returnVal = -1
                End If
            Else
                If x.DocId < y.DocId Then
                    If pSortOrder = SortOrder.Ascending Then
                        returnVal = -1
                    Else
                        returnVal = 1
                    End If
                End If
            End If
        End If

        If pPropertyToSort = PropToSort.Link Then
            If x.Link > y.Link Then
                If pSortOrder = SortOrder.Ascending Then
                    returnVal = 1
                Else
                    returnVal = -1
                End If
            Else
                If x.Link < y.Link Then
                    If pSortOrder = SortOrder.Ascending Then
                        returnVal = -1
                    Else
                        returnVal = 1
                    End If
                End If
            End If
        End If
        Return returnVal
    End Function

End Class
End Namespace
