Namespace Languages
  ''' <summary>
  ''' This class allows to store several translations of texts.
  ''' The translations are stored in LanguageDependentTextsDictionary
  ''' which is a serializable hashtable dictionary. The creation of a new dictionary type named 
  ''' LanguageDependentDictionary as derivation of the generic class does not work because the serialization would
  ''' lead to several definitions of the translations of a text. If the LanguageDependentDictionary class
  ''' I use defined and serialized you would see as example
  ''' <LanguageDependentDictionary>
  ''' <LanguageDependentTextEntry>
  ''' <Key>ProcessID</Key>
  '''                 <Value></Value>=
  ''' </expr>
  ''' </LanguageDependentTextEntry>
  ''' <LanguageDependentTextEntry>
  '''                 <Key>de</Key>
  ''' <Key>Prozeßentität</Key>
  ''' </LanguageDependentTextEntry>
  ''' <LanguageDependentTextEntry>
  '''                 <Key>en</Key>
  ''' <Key>ProcessID</Key>
  ''' </LanguageDependentTextEntry>
  ''' </LanguageDependentDictionary>
  ''' In our class definition LanguageDependentDictionary the serialisation defines that one LanguageDependentDictionary
  ''' contains a list of dictionary entries only. A dictionary entry is here a pair (language id, text).
  ''' Therefore the definition looks like
  ''' <LanguageDependentDictionary>
  ''' <LanguageDependentDictionaryEntry>
  ''' <Key>de</Key>
  ''' <Value>Prozeßentität</Value>
  ''' </LanguageDependentDictionaryEntry>
  ''' <LanguageDependentDictionaryEntry>
  ''' <Key>en</Key>
  ''' <Value>ProcessID</Value>
  ''' </LanguageDependentTextEntry>
  ''' </LanguageDependentDictionary>
  ''' </summary>
    Public Class Language

        ''' <summary>
        ''' All values start as Nothing or 0. XmlSerializer writes only the public properties below,
        ''' so renaming a property changes its element name in files.
        ''' </summary>
        Dim langName As String
        Dim langId As String
        Dim langDesc As String
        Dim langRevNr As Integer

        ''' <summary>
        ''' Nothing until set; a missing OptionalNames element leaves it Nothing after reading.
        ''' </summary>
        Dim pOptionalNames As LanguageDependentTextsDictionary

        Public Property Name() As String
            Get
                Name = langName
            End Get
            Set(ByVal Value As String)
                langName = Value
            End Set
        End Property
        ''' <summary>
        ''' No check ties this id to the LangId of any Lang entry or to the keys of a dictionary.
        ''' </summary>
        Public Property LanguageId() As String
            Get
                LanguageId = langId
            End Get
            Set(ByVal Value As String)
                langId = Value
            End Set
        End Property
        Public Property Description() As String
            Get
                Description = langDesc
            End Get
            Set(ByVal Value As String)
                langDesc = Value
            End Set
        End Property
        ''' <summary>
        ''' Language does not implement IAssessmentPart, so this counter is its own; nothing here
        ''' increments it.
        ''' </summary>
        Public Property RevNumber() As Integer
            Get
                RevNumber = langRevNr
            End Get
            Set(ByVal Value As Integer)
                langRevNr = Value
            End Set
        End Property

        Public Property OptionalNames() As LanguageDependentTextsDictionary
            Get
                Return pOptionalNames
            End Get
            Set(ByVal Value As LanguageDependentTextsDictionary)
                pOptionalNames = Value
            End Set
        End Property

    End Class
End Namespace
