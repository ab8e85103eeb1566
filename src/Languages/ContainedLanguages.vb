' Keeps an ArrayList of Language objects; XmlElement makes XmlSerializer write each item as a
' repeated Language element with no wrapping list element.
Imports System.Xml.Serialization

Namespace Languages
<CLSCompliant(True)> _
Public Class ContainedLanguages

    Private lang As ArrayList

    <XmlElement(Type:=GetType(Language))> _
   Public Property Language() As ArrayList
        Get
            Return lang
        End Get
        Set(ByVal Value As ArrayList)
            lang = Value
        End Set
    End Property
End Class
End Namespace
