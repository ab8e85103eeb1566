' Extends Hashtable with IXmlSerializable so that a string-keyed table can appear inside
' XmlSerializer output as a run of ListEntry elements. WriteXml and ReadXml share the ListEntry
' serializer built in each constructor. Typed subclasses override both methods and keep their own
' serializer for their own entry type. Binary serialization stays with Hashtable.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Xml.Serialization
Imports System.Xml
Imports System.Xml.Schema

#Region "Serializable Hashtable"

<CLSCompliant(True)> _
<Serializable()> _
Public Class SerializableHashtableDictionary
    Inherits Hashtable
    Implements IXmlSerializable

    Public Sub New()
        MyBase.New()
        HashtableSerializer = New XmlSerializer(GetType(ListEntry))
    End Sub
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
        If info Is Nothing Then Throw New ArgumentNullException("info")
        ' info must not be Nothing. XmlSerializer is not serializable, so GetObjectData leaves it
        ' out and it is built anew here.
        HashtableSerializer = New XmlSerializer(GetType(ListEntry))
    End Sub

    ''' <summary>
    ''' Returns Nothing, so no schema is offered for the element.
    ''' </summary>
    Public Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
        Return Nothing
    End Function

    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
  Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        If info Is Nothing Then Throw New ArgumentNullException("info")
        MyBase.GetObjectData(info, context)
    End Sub

    Public Overridable Sub WriteXml(ByVal writer As System.Xml.XmlWriter) Implements System.Xml.Serialization.IXmlSerializable.WriteXml

        Dim oListEntry As ListEntry
        Dim CurrentKey As String
        ' Keys come in Hashtable order, which depends on hashing, so the output order is not
        ' fixed. A key that is not a String throws InvalidCastException.
        For Each CurrentKey In Me.Keys
            oListEntry = New ListEntry
            oListEntry.Key = CurrentKey
            ' Value is typed Object, so the serializer must know the runtime type. Strings and
            ' primitives are written with an xsi:type, while other classes make Serialize throw.
            oListEntry.Value = Me.Item(CurrentKey)
            Me.HashtableSerializer.Serialize(writer, oListEntry)
        Next

    End Sub

    Public Overridable Sub ReadXml(ByVal reader As System.Xml.XmlReader) Implements System.Xml.Serialization.IXmlSerializable.ReadXml
        If reader Is Nothing Then Return

        If reader.IsEmptyElement Then
            reader.Read()
            Return
        End If

        ' Steps from the wrapping start tag to its first child, and MoveToContent skips any
        ' whitespace in between.
        reader.Read()
        reader.MoveToContent()
        Dim oListEntry As ListEntry
        While ((Not reader.EOF) AndAlso (reader.Name = "ListEntry"))
            oListEntry = DirectCast(Me.HashtableSerializer.Deserialize(reader), ListEntry)
            ' Add throws on a duplicate or Nothing key, and read entries join whatever the table
            ' already holds.
            Me.Add(oListEntry.Key, oListEntry.Value)
            reader.MoveToContent()
        End While
        reader.ReadEndElement()

    End Sub

    Private HashtableSerializer As XmlSerializer

End Class
#End Region

Public Class ListEntry

    Public Property Key() As String
        Get
            Return ListEntryKey
        End Get
        Set(ByVal value As String)
            ListEntryKey = value
        End Set
    End Property
    Public Property Value() As Object
        Get
            Return ListEntryValue
        End Get
        Set(ByVal value As Object)
            ListEntryValue = value
        End Set
    End Property


    Private ListEntryKey As String
    Private ListEntryValue As Object

End Class
