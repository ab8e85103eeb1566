' Holds the list of sliders read from XML. Through ISlider, each Slider carries an id, a
' PositionFromLeft, a CapLevel, and a language-dependent acronym and name. SliderComparer sorts
' any ISlider objects by one chosen property, ascending, descending or not at all. Sliders writes
' its ArrayList items as Slider elements with no wrapping list element.
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Lng
Imports Torrelio.QuestTool.Assessment.Base
Imports Torrelio.QuestTool.Assessment.Languages


Namespace GlobalSettings

    ''' <summary>
    ''' Sliders: ordered list
    ''' </summary>
    <CLSCompliant(True)> _
    Public Class Sliders

        ''' <summary>
        ''' Items stay in the order they were added or read, and SliderComparer can sort them by a
        ''' chosen property.
        ''' </summary>
        Private slsSlider As ArrayList

        ''' <summary>
        ''' Each item is written as its own element directly under Sliders and read back as a
        ''' Slider.
        ''' </summary>
        <XmlElement(Type:=GetType(Slider))> _
        Public Property Slider() As ArrayList
            Get
                Return Me.slsSlider
            End Get
            Set(ByVal Value As ArrayList)
                Me.slsSlider = Value
            End Set
        End Property

    End Class
    ''' <summary>
    ''' Slider: see BaseConcept
    ''' </summary>
    Public Class Slider
        Implements ISlider
        ''' <summary>
        ''' Values are stored as given, with no range check on the integers, and the string and
        ''' dictionaries start as Nothing.
        ''' </summary>
        Private slPosition As Integer
        Private slCapLevel As Integer
        Private slSliderId As String
        Private slAcronym As LanguageDependentTextsDictionary
        Private slName As LanguageDependentTextsDictionary

        Public Property SliderId() As String Implements ISlider.SliderId
            Get
                Return Me.slSliderId
            End Get
            Set(ByVal Value As String)
                Me.slSliderId = Value
            End Set
        End Property
        Public Property PositionFromLeft() As Integer Implements ISlider.PositionFromLeft
            Get
                Return Me.slPosition
            End Get
            Set(ByVal Value As Integer)
                Me.slPosition = Value
            End Set
        End Property
        Public Property CapLevel() As Integer Implements ISlider.CapLevel
            Get
                Return Me.slCapLevel
            End Get
            Set(ByVal Value As Integer)
                Me.slCapLevel = Value
            End Set
        End Property
        Public Property Acronym() As LanguageDependentTextsDictionary Implements ISlider.Acronym
            Get
                Return Me.slAcronym
            End Get
            Set(ByVal Value As LanguageDependentTextsDictionary)
                Me.slAcronym = Value
            End Set
        End Property
        Public Property Name() As LanguageDependentTextsDictionary Implements ISlider.Name
            Get
                Return Me.slName
            End Get
            Set(ByVal Value As LanguageDependentTextsDictionary)
                Me.slName = Value
            End Set
        End Property

    End Class
    ''' <summary>
    ''' IComparer for sorting Sliders
    ''' </summary>
    Public Class SliderComparer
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

        ''' <summary>
        ''' Only the constructors set these fields and no member changes them later, so one comparer
        ''' instance always sorts the same way.
        ''' </summary>
        Private pSortOrder As SortOrder
        Private pPropertyToSort As PropToSort

        Public Enum PropToSort
            PositionFromLeft
            SliderId
            CapLevel
        End Enum

        Public Enum SortOrder
            None
            Ascending
            Descending
        End Enum

        ''' <summary>
        ''' The cast to ISlider lets any implementation be sorted, not only Slider, while other
        ''' types throw InvalidCastException. With SortOrder.None every pair counts as equal before
        ''' any property is read.
        ''' </summary>
        Public Function Compare(ByVal x1 As Object, ByVal y1 As Object) As Integer Implements IComparer.Compare
            Dim stepResult As Int32
            Dim step1 As ISlider = CType(x1, ISlider)
            Dim step2 As ISlider = CType(y1, ISlider)

            stepResult = 0

            If Me.pSortOrder = SortOrder.None Then
                Return 0
            End If

            ' Only one of the three blocks below can run, because pPropertyToSort holds a single
            ' value, and equal values leave the result at 0. Example: CapLevel 1 against 3 gives
            ' -1 when ascending and 1 when descending.
            If Me.pPropertyToSort = PropToSort.CapLevel Then
                If step1.CapLevel > step2.CapLevel Then
                    If Me.pSortOrder = SortOrder.Ascending Then
                        stepResult = 1
                    Else
                        stepResult = -1
                    End If
                ElseIf step1.CapLevel < step2.CapLevel Then
                    If Me.pSortOrder = SortOrder.Ascending Then
                        stepResult = -1
                    Else
                        stepResult = 1
                    End If
                End If
            End If

            ' Example: PositionFromLeft 5 against 2 gives 1 when ascending, so the smaller
            ' position sorts first.
            If Me.pPropertyToSort = PropToSort.PositionFromLeft Then
                If step1.PositionFromLeft > step2.PositionFromLeft Then
                    If Me.pSortOrder = SortOrder.Ascending Then
                        stepResult = 1
                    Else
                        stepResult = -1
                    End If
                ElseIf step1.PositionFromLeft < step2.PositionFromLeft Then
                    If Me.pSortOrder = SortOrder.Ascending Then
                        stepResult = -1
                    Else
                        stepResult = 1
                    End If
                End If
            End If

            ' SliderId uses the VB string operators, so the ordering follows the project's Option
            ' Compare setting.
            If Me.pPropertyToSort = PropToSort.SliderId Then
                If step1.SliderId > step2.SliderId Then
                    If Me.pSortOrder = SortOrder.Ascending Then
                        stepResult = 1
                    Else
                        stepResult = -1
                    End If
                ElseIf step1.SliderId < step2.SliderId Then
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
