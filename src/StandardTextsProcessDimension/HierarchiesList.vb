' Holds a list of Hierarchy objects with a translated string, and a non-generic comparer that
' orders hierarchies by id, equivalent staging or level. The list is an untyped ArrayList, so
' HierarchyComparer casts each item to Hierarchy before comparing, and it can be passed straight
' to ArrayList.Sort.
Namespace StandardTextsProcessDimension

    ''' <summary>
    ''' List of Hierarchies
    ''' </summary>
    ''' <remarks>
    ''' FromProcess or function Hierarchy
    ''' </remarks>
    <CLSCompliant(True)> _
    Public Class HierarchiesList

        ''' <summary>
        ''' Untyped, so code can add any object, but both the XML mapping and HierarchyComparer
        ''' expect Hierarchy items.
        ''' </summary>
        Private HirListHierarchie As System.Collections.ArrayList  'of Hierarchy
        Private HirListTranlatedStr As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary

        Public Property TranslatedString() As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary
            Get
                Return HirListTranlatedStr
            End Get
            Set(ByVal Value As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary)
                HirListTranlatedStr = Value
            End Set
        End Property

        ''' <summary>
        ''' List of Hierarchies
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Xml.Serialization.XmlElement(Type:=GetType(Hierarchy))> _
        Public Property Hierarchy() As System.Collections.ArrayList
            Get
                ' Returns the stored ArrayList itself, so sorting or editing it changes this
                ' list's contents.
                Return HirListHierarchie
            End Get
            Set(ByVal Value As System.Collections.ArrayList)
                HirListHierarchie = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Class for comparing 2 Hierarchy objects
    ''' </summary>
    ''' <remarks>Implements IComparer interface</remarks>
    Public Class HierarchyComparer : Implements IComparer

        'Enum with sort order.
        Enum SortOrder
            Ascending = 1
            Descending = 2
            ''' <summary>
            ''' With None, Compare returns 0 for every pair.
            ''' </summary>
            None = 0
        End Enum

        'Defined which property will be compared.
        Enum PropToSort
            HierarchieId
            EquivalentStaging
            HierarchyLevel
        End Enum

        Private pSortOrder As SortOrder
        ''' <summary>
        ''' Chosen at construction and never changed, so one comparer instance always sorts by the
        ''' same property and in the same direction.
        ''' </summary>
        Private pPropertyToSort As PropToSort

        ''' <summary>
        ''' Sort property and sort in ascending order
        ''' </summary>
        ''' <param name="propertyToSort"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal propertyToSort As PropToSort)
            Me.New(propertyToSort, SortOrder.Ascending)
        End Sub

        ''' <summary>
        ''' Sort property and set sort order
        ''' </summary>
        ''' <param name="propertyToSort"></param>
        ''' <param name="sortOrder"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal propertyToSort As PropToSort, ByVal sortOrder As SortOrder)
            pPropertyToSort = propertyToSort
            pSortOrder = sortOrder
        End Sub


        Public Function Compare(ByVal x1 As Object, ByVal y1 As Object) As Integer Implements System.Collections.IComparer.Compare

            Dim Hir1 As Hierarchy
            Dim Hir2 As Hierarchy
            ' CType throws InvalidCastException for items that are not Hierarchy, and a Nothing
            ' item makes the property reads below throw.
            Hir1 = CType(x1, Hierarchy)
            Hir2 = CType(y1, Hierarchy)
            Compare = 0

            If pSortOrder = SortOrder.None Then Return 0

            ' Only one of the three blocks can run because pPropertyToSort holds a single value;
            ' each block leaves 0 when the values are equal.
            If pPropertyToSort = PropToSort.HierarchieId Then
                ' VB string comparison, where Option Compare decides binary or text and Nothing
                ' counts as empty; for ids "H2" and "H10", ascending gives 1 because '2' sorts
                ' after '1'.
                If Hir1.HierarchieId > Hir2.HierarchieId Then
                    'relation = x - y > 0
                    If pSortOrder = SortOrder.Ascending Then
                        Compare = 1
                    Else
                        ' Descending, or any SortOrder value that is neither Ascending nor None,
                        ' inverts the sign.
                        Compare = -1
                    End If
                ElseIf Hir1.HierarchieId < Hir2.HierarchieId Then
                    'relation = x - y < 0
                    If pSortOrder = SortOrder.Ascending Then
                        Compare = -1
                    Else
                        Compare = 1
                    End If
                End If

            End If
            If pPropertyToSort = PropToSort.EquivalentStaging Then
                ' EquivalentStaging is also a string and is compared the same way.
                If Hir1.EquivalentStaging > Hir2.EquivalentStaging Then
                    'relation = x - y > 0
                    If pSortOrder = SortOrder.Ascending Then
                        Compare = 1
                    Else
                        Compare = -1
                    End If
                ElseIf Hir1.EquivalentStaging < Hir2.EquivalentStaging Then
                    'relation = x - y < 0
                    If pSortOrder = SortOrder.Ascending Then
                        Compare = -1
                    Else
                        Compare = 1
                    End If
                End If
            End If
            If pPropertyToSort = PropToSort.HierarchyLevel Then
                ' HierarchyLevel is a String, so levels compare as text rather than numbers: "10"
                ' is less than "9" because '1' sorts before '9', so ascending order puts level 10
                ' before level 9.
                If Hir1.HierarchyLevel > Hir2.HierarchyLevel Then
                    'relation = x - y > 0
                    If pSortOrder = SortOrder.Ascending Then
                        Compare = 1
                    Else
                        Compare = -1
                    End If
                ElseIf Hir1.HierarchyLevel < Hir2.HierarchyLevel Then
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
