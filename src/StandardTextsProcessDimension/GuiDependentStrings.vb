' Holds GUI text strings together with their translations, in a form the XmlSerializer can write
' as a flat list of GuiString elements.
Namespace StandardTextsProcessDimension

    <CLSCompliant(True)> _
    Public Class GuiDependentStrings

        Private GDSGuiString As System.Collections.ArrayList

        ''' <summary>
        ''' The untyped ArrayList is declared to hold GuiString items; items of any other type
        ''' cannot be serialized through this mapping.
        ''' </summary>
        <Xml.Serialization.XmlElement(Type:=GetType(GuiString))> _
        Public Property GuiString() As System.Collections.ArrayList
            Get
                Return GDSGuiString
            End Get
            Set(ByVal Value As System.Collections.ArrayList)
                GDSGuiString = Value
            End Set
        End Property


    End Class

    Public Class GuiString

        Private GUSText As String
        ''' <summary>
        ''' Translations for GuiText; Nothing until assigned.
        ''' </summary>
        Private GUSTranslation As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary
        Public Property GuiText() As String

            Get
                Return GUSText
            End Get
            Set(ByVal Value As String)
                GUSText = Value
            End Set
        End Property

        Public Property GuiTranslation() As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary
            Get
                Return GUSTranslation
            End Get
            Set(ByVal Value As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary)
                GUSTranslation = Value
            End Set
        End Property
    End Class

End Namespace
