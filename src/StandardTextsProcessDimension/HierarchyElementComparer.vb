Imports System.Collections

Namespace StandardTextsProcessDimension
	'*
	'* Purpose:	The HierarchyElementComparer class provides methods to allow data driven
	'*			sorting for lists of HierarchyElements.
	'*

    '''<exclude/>
	Public Class HierarchyElementComparer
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
			ElementId = 0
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

		''' <summary>
		''' Orders HierarchyElements by ElementId for untyped sorts such as ArrayList.Sort. Equal
		''' ids give 0, and SortOrder.None gives 0 for every pair, so the resulting order is
		''' undefined.
		''' </summary>
		Public Function Compare(ByVal x1 As Object, ByVal y1 As Object) As Integer Implements IComparer.Compare
			'Cast the objects to the type of stuff we are sorting.  Doesn't matter
			'if they are switch here, because we already recognize the sort order.
			Dim x As HierarchyElement = CType(x1, HierarchyElement)
			' Both casts throw InvalidCastException for anything that is not a HierarchyElement. A
			' Nothing argument passes the cast and then fails on ElementId below.
			Dim y As HierarchyElement = CType(y1, HierarchyElement)

			Dim returnVal As Integer = 0

			If (Me.pSortOrder <> SortOrder.None) Then 'Sort.

				'Is this a numeric comparison.
				If (Me.pPropertyToSort = PropToSort.ElementId) Then
					If (x.ElementId > y.ElementId) Then
						' Descending only swaps the signs, so a pair that gives 1 in ascending
						' mode gives -1.
						If (Me.pSortOrder = SortOrder.Ascending) Then
							returnVal = 1
						Else
							returnVal = -1
						End If
					ElseIf (x.ElementId < y.ElementId) Then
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
