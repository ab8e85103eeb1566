' Orders ChartLegendItem objects by one chosen property (Id, Acronym or Explanation) in ascending
' or descending order, or leaves them unordered. The constructors only store that choice and a
' language id, and Compare does all the work. Ids are compared as integers. The two text
' properties are compared by the LangText of the entry found for the stored language.
Namespace Charting
Public Class ChartLegendItemComparer
    Implements IComparer(Of ChartLegendItem)

    Private pSortOrder As SortOrder
    Private pPropertyToSort As PropToSort
    ''' <summary>
    ''' Language key used to look up the Acronym and Explanation entries; it is ignored when sorting
    ''' by Id.
    ''' </summary>
    Private pLangId As String

    ' pubic constructors
    Public Sub New(ByVal propertyToSort As PropToSort, ByVal langId As String)
        Me.New(propertyToSort, SortOrder.Ascending, langId)
    End Sub

    Public Sub New(ByVal propertyToSort As PropToSort, ByVal sortOrder As SortOrder, ByVal langId As String)
        pPropertyToSort = propertyToSort
        pSortOrder = sortOrder
        pLangId = langId
    End Sub

    Public Enum SortOrder
        Ascending = 1
        Descending = 2
        None = 0
    End Enum

    Public Enum PropToSort
        Id
        Acronym
        Explanation
    End Enum

    ''' <summary>
    ''' Returns -1, 0 or 1. Sorting by Id in ascending order, x.Id 3 against y.Id 7 gives -1,
    ''' descending order gives 1, and equal ids give 0. After the None check, any sort order other
    ''' than Ascending behaves as Descending. Only the block that matches pPropertyToSort sets the
    ''' result, so each call makes at most one comparison.
    ''' </summary>
    Public Function Compare(ByVal x As ChartLegendItem, ByVal y As ChartLegendItem) As Integer Implements IComparer(Of ChartLegendItem).Compare
        Dim returnVal = 0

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

        If pPropertyToSort = PropToSort.Acronym Then
            ' If either item has no text for the language, the pair counts as equal and 0 is
            ' returned.
            If Not IsNothing(x.Acronym(pLangId)) AndAlso Not IsNothing(y.Acronym(pLangId)) Then
                ' Texts are compared with VB string operators, so the result follows the file's
                ' Option Compare setting. The same cast-and-compare steps repeat below for
                ' Explanation.
                If DirectCast(x.Acronym(pLangId), Languages.Lang).ContentList.LangText > DirectCast(y.Acronym(pLangId), Languages.Lang).ContentList.LangText Then
                    If pSortOrder = SortOrder.Ascending Then
                        returnVal = 1
                    Else
                        returnVal = -1
                    End If
                Else
                    If DirectCast(x.Acronym(pLangId), Languages.Lang).ContentList.LangText < DirectCast(y.Acronym(pLangId), Languages.Lang).ContentList.LangText Then
                        If pSortOrder = SortOrder.Ascending Then
                            returnVal = -1
                        Else
                            returnVal = 1
                        End If
                    End If
                End If
            End If
        End If

        If pPropertyToSort = PropToSort.Explanation Then
            If Not IsNothing(x.Explanation(pLangId)) AndAlso Not IsNothing(y.Explanation(pLangId)) Then
                If DirectCast(x.Explanation(pLangId), Languages.Lang).ContentList.LangText > DirectCast(y.Explanation(pLangId), Languages.Lang).ContentList.LangText Then
                    If pSortOrder = SortOrder.Ascending Then
                        returnVal = 1
                    Else
                        returnVal = -1
                    End If
                Else
                    If DirectCast(x.Explanation(pLangId), Languages.Lang).ContentList.LangText < DirectCast(y.Explanation(pLangId), Languages.Lang).ContentList.LangText Then
                        If pSortOrder = SortOrder.Ascending Then
                            returnVal = -1
                        Else
                            returnVal = 1
                        End If
                    End If
                End If
            End If
        End If
        Return returnVal
    End Function
End Class
End Namespace
