' Wraps a list of ProcessType objects so that XmlSerializer writes each one as its own ProcessType
' element directly under the list, with no wrapping array element.
Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Lng
Imports Torrelio.QuestTool.Assessment.Base
Imports Torrelio.QuestTool.Assessment.Languages

Namespace GlobalSettings
    ''' <summary>
    ''' ProcessTypeList, it includes one or more ProcessType
    ''' </summary>
    <CLSCompliant(True)> _
    Public Class ProcessTypeList
        ''' <summary>
        ''' Nothing until assigned, because no constructor creates the list.
        ''' </summary>
        Private pProcessTypes As List(Of ProcessType)

        <XmlElement(ElementName:="ProcessType")> _
        Public Property ProcessTypes() As List(Of ProcessType)
            Get
                Return Me.pProcessTypes
            End Get
            Set(ByVal Value As List(Of ProcessType))
                Me.pProcessTypes = Value
            End Set
        End Property
    End Class

End Namespace
