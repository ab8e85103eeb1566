Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Assessment.Languages


Namespace StandardTextsProcessDimension
    ''' <summary>
    ''' Plain holder for one hierarchy level. XmlSerializer needs the public parameterless
    ''' constructor to create it.
    ''' </summary>
    <CLSCompliant(True)> Public Class HierarchyLevel
        Private HirLevelName As LanguageDependentTextsDictionary
        Private HirLevelId As String
        'Constructor
        Public Sub New()
        End Sub
        'Unique ID of the hierarchy level
        Public Property HierarchyLevelId() As String
            Get
                Return HirLevelId
            End Get
            Set(ByVal Value As String)
                HirLevelId = Value
            End Set
        End Property
        'List of the hierarchy level names (preferred and alternate names) in different languages
        Public Property Name() As LanguageDependentTextsDictionary
            Get
                Return HirLevelName
            End Get
            Set(ByVal Value As LanguageDependentTextsDictionary)
                HirLevelName = Value
            End Set
        End Property
    End Class

	''' <summary>
	''' Sorts HierarchyLevel objects in untyped lists, such as the ArrayList in HierarchyLevelList.
	''' </summary>
	Public Class HierarchyLevelComparer
		Implements System.Collections.IComparer
		'Data members.
		Private pSortOrder As SortOrder
		Private pPropertyToSort As PropToSort

		'Enumeration defining the sort order for a comparison.
		Public Enum SortOrder
			None
			Ascending
			Descending
		End Enum

        '''<exclude/>
		Public Enum PropToSort
			HierarchyLevelId = 0
		End Enum

		'Constructor
		Public Sub New(ByVal propertyToSort As PropToSort)
			Me.New(propertyToSort, SortOrder.Ascending)
		End Sub

		'Constructor
		Public Sub New(ByVal propertyToSort As PropToSort, ByVal sortOrder As SortOrder)
			'Assign the property to sort our data values by.
			Me.pPropertyToSort = propertyToSort

			'Assign the sort order.
			Me.pSortOrder = sortOrder
		End Sub

		Public Function Compare(ByVal x1 As Object, ByVal y1 As Object) As Integer Implements IComparer.Compare
			'Cast the objects to the type of stuff we are sorting.  Doesn't matter
			'if they are switch here, because we already recognize the sort order.
			Dim x As HierarchyLevel = CType(x1, HierarchyLevel)
			Dim y As HierarchyLevel = CType(y1, HierarchyLevel)

			Dim returnVal As Integer = 0

			' SortOrder.None makes every pair equal, which leaves the order undefined after an
			' unstable sort.
			If (Me.pSortOrder <> SortOrder.None) Then 'Sort.

				'Is this a numeric comparison.
				If (Me.pPropertyToSort = PropToSort.HierarchyLevelId) Then
					' HierarchyLevelId is a String, so this compares text, not numbers. "10" sorts
					' before "9" because '1' is lower than '9'. A Nothing id compares equal to an
					' empty one.
					If (x.HierarchyLevelId > y.HierarchyLevelId) Then
						If (Me.pSortOrder = SortOrder.Ascending) Then
							returnVal = 1
						Else
							returnVal = -1
						End If
					ElseIf (x.HierarchyLevelId < y.HierarchyLevelId) Then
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
End Namespace
