' Describes popup types and popups for XML serialization, and provides a comparer for sorting
' popups. PopupsList pairs a PopupTypesList with a PopUps collection. Both keep their items in
' untyped ArrayLists whose XmlElement attributes tell XmlSerializer which element type to expect.
' A Popup refers to its type only through the PopupTypId string, and PopupComparer orders Popup
' objects by their id or their type id in either direction.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports System.Collections


Namespace QuestPopups
#Region "PopUpsList"
    <CLSCompliant(True)> _
    Public Class PopupsList

        Public Property PopupTypesList() As PopupTypesList
            Get
                Return ppListTypes
            End Get
            Set(ByVal value As PopupTypesList)
                ppListTypes = value
            End Set
        End Property

        Public Property Popups() As PopUps
            Get
                Return ppListPopups
            End Get
            Set(ByVal value As PopUps)
                ppListPopups = value
            End Set
        End Property


        Private ppListTypes As PopupTypesList
        Private ppListPopups As PopUps

    End Class
#End Region

#Region "PopupTypesList"
    <CLSCompliant(True)> _
    Public Class PopupTypesList

        ''' <summary>
        ''' The attribute makes XmlSerializer write each item as a PopupTyp element directly inside
        ''' PopupTypesList, with no wrapper element, and read those elements back as PopupTyp. An
        ''' item of any other type cannot be serialized.
        ''' </summary>
        <XmlElement(Type:=GetType(PopupTyp))> _
            Public Property PopupTyp() As ArrayList
            Get
                Return PTListTyp
            End Get
            Set(ByVal value As ArrayList)
                PTListTyp = value
            End Set
        End Property

        Private PTListTyp As ArrayList
    End Class
#End Region

#Region "PopUpTyp"

    Public Class PopupTyp

        Public Property PopupTypId() As String
            Get
                Return PTId
            End Get
            Set(ByVal value As String)
                PTId = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return PTName
            End Get
            Set(ByVal value As String)
                PTName = value
            End Set
        End Property

        Public Property DescriptionEnglish() As String
            Get
                Return PTDescr
            End Get
            Set(ByVal value As String)
                PTDescr = value
            End Set
        End Property

        Private PTId As String
        Private PTName As String
        Private PTDescr As String
    End Class
#End Region

#Region "PopUps"
    <CLSCompliant(True)> _
    Public Class PopUps

        ''' <summary>
        ''' Uses the same scheme as PopupTypesList: items are written as sibling Popup elements and
        ''' must be Popup objects.
        ''' </summary>
        <XmlElement(Type:=GetType(Popup))> _
            Public Property Popup() As ArrayList
            Get
                Return ppsPopup
            End Get
            Set(ByVal value As ArrayList)
                ppsPopup = value
            End Set
        End Property

        Private ppsPopup As ArrayList
    End Class
#End Region

#Region "Popup"
    Public Class Popup

        Public Property PopupId() As String
            Get
                Return PPId
            End Get
            Set(ByVal value As String)
                PPId = value
            End Set
        End Property

        ''' <summary>
        ''' Labelling and ContentLink each hold their own LanguageDependentTextsDictionary, so the
        ''' two sets of language texts are stored independently.
        ''' </summary>
        Public Property Labelling() As Languages.LanguageDependentTextsDictionary
            Get
                Return PPLabeling
            End Get
            Set(ByVal value As Languages.LanguageDependentTextsDictionary)
                PPLabeling = value
            End Set
        End Property

        Public Property ContentLink() As Languages.LanguageDependentTextsDictionary
            Get
                Return PPContent
            End Get
            Set(ByVal value As Languages.LanguageDependentTextsDictionary)
                PPContent = value
            End Set
        End Property

        ''' <summary>
        ''' A popup is matched to a PopupTyp only by this value; nothing here checks that such a
        ''' type exists.
        ''' </summary>
        Public Property PopupTypId() As String
            Get
                Return PPTypId
            End Get
            Set(ByVal value As String)
                PPTypId = value
            End Set
        End Property

        Private PPId As String
        Private PPTypId As String
        Private PPLabeling As Languages.LanguageDependentTextsDictionary
        Private PPContent As Languages.LanguageDependentTextsDictionary

    End Class
#End Region

#Region "PopupComparer"
    Public Class PopupComparer
        Implements IComparer

        ''' <summary>
        ''' In Compare, any value other than None and Ascending, including an undefined one, falls
        ''' into the descending branches.
        ''' </summary>
        Public Enum SortOrder
            Ascending = 1
            Descending = 2
            None = 0
        End Enum
        Public Enum PropToSort
            PopupId
            PopupTypId
        End Enum

        ''' <summary>
        ''' Defaults to ascending order.
        ''' </summary>
        Public Sub New(ByVal propertyToSort As PropToSort)
            Me.New(propertyToSort, SortOrder.Ascending)
        End Sub
        Public Sub New(ByVal propertyToSort As PropToSort, ByVal sortOrder As SortOrder)
            Me.pPropertyToSort = propertyToSort
            Me.pSortOrder = sortOrder
        End Sub


        ''' <summary>
        ''' The casts run before the None check, so a non-Popup argument throws InvalidCastException
        ''' even when sorting is off. A Nothing argument fails only when one of its properties is
        ''' read.
        ''' </summary>
        Public Function Compare(ByVal x1 As Object, ByVal y1 As Object) As Integer Implements IComparer.Compare
            Dim xPopup As Popup = DirectCast(x1, Popup)
            Dim yPopup As Popup = DirectCast(y1, Popup)
            Dim comparisonResult As Integer = 0

            ' None reports every pair as equal and leaves the order to the sort routine, which
            ' need not keep the original order.
            If Me.pSortOrder = SortOrder.None Then
                Return 0
            End If

            If (Me.pPropertyToSort = PropToSort.PopupId) Then
                ' Visual Basic string comparison treats a Nothing id as an empty string and
                ' follows the project's Option Compare setting. For example, ids "P1" and "P2"
                ' give -1 ascending and 1 descending, and equal ids leave the result at 0.
                If (xPopup.PopupId > yPopup.PopupId) Then
                    If (Me.pSortOrder = SortOrder.Ascending) Then
                        comparisonResult = 1
                    Else
                        comparisonResult = -1
                    End If

                ElseIf (xPopup.PopupId < yPopup.PopupId) Then
                    If (Me.pSortOrder = SortOrder.Ascending) Then
                        comparisonResult = -1
                    Else
                        comparisonResult = 1
                    End If
                End If
            End If

            ' A PropToSort value that matches neither branch leaves comparisonResult at 0.
            If (Me.pPropertyToSort = PropToSort.PopupTypId) Then
                If (xPopup.PopupTypId > yPopup.PopupTypId) Then
                    If (Me.pSortOrder = SortOrder.Ascending) Then
                        comparisonResult = 1
                    Else
                        comparisonResult = -1
                    End If

                ElseIf (xPopup.PopupTypId < yPopup.PopupTypId) Then
                    If (Me.pSortOrder = SortOrder.Ascending) Then
                        comparisonResult = -1
                    Else
                        comparisonResult = 1
                    End If
                End If
            End If
            Return comparisonResult
        End Function

        Private pSortOrder As SortOrder
        Private pPropertyToSort As PropToSort
    End Class
#End Region

End Namespace
