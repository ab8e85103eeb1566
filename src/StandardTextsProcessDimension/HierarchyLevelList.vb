' Wraps an untyped ArrayList of HierarchyLevel items so XmlSerializer can write them; the list
' stays Nothing until assigned, so callers must create it before adding levels.
Imports System.Collections
Imports System.Xml.Serialization


Namespace StandardTextsProcessDimension
	<CLSCompliant(True)> Public Class HierarchyLevelList

		'Constructor
		Public Sub New()
		End Sub

		Private hirLevel As ArrayList

		''' <summary>
		''' Each item is written as a HierarchyLevel element directly inside the list's element,
		''' with no wrapping array element, and items must be HierarchyLevel for XmlSerializer to
		''' write them.
		''' </summary>
		<XmlElement(Type:=GetType(HierarchyLevel))> _
		Public Property HierarchyLevel() As Collections.ArrayList
			Get
				Return Me.hirLevel
			End Get
			Set(ByVal Value As Collections.ArrayList)
				Me.hirLevel = Value
			End Set
		End Property

	End Class
End Namespace
