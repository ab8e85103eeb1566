' Holds one UserValueDictionary behind the UserValue property, whose XmlElement attribute shapes
' how XmlSerializer writes it.
Imports System.Xml.Serialization

Namespace UserInput
#Region "Processes and User Values Class"
    Public Class ProcessUserValues
        Private UDPValue As UserValueDictionary
        <XmlElement(GetType(UserValue))>
        Public Property UserValue() As UserValueDictionary
            Get
                Return UDPValue
            End Get
            Set(ByVal value As UserValueDictionary)
                UDPValue = value
            End Set
        End Property

    End Class
#End Region
End Namespace
