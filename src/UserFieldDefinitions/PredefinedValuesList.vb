' Wraps an untyped ArrayList of PredefinedValue items for XML serialization; the list is Nothing
' until assigned.
Imports System.Collections
Imports System.Xml.Serialization

Namespace UserFieldDefinitions
    <CLSCompliant(True)> Public Class PredefinedValuesList

        'Constructor
        Public Sub New()
        End Sub

        Private PDListPredefValue As ArrayList

        ''' <summary>
        ''' Each item is written as a PredefinedValue element directly under the list element; items
        ''' must be PredefinedValue for XmlSerializer to write them.
        ''' </summary>
        <XmlElement(Type:=GetType(PredefinedValue))> _
        Public Property PredefinedValue() As Collections.ArrayList
            Get
                Return Me.PDListPredefValue
            End Get
            Set(ByVal Value As Collections.ArrayList)
                Me.PDListPredefValue = Value
            End Set
        End Property

    End Class
End Namespace
